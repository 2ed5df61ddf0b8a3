CREATE TABLE lib_acqprocessstatus (
    memberid NUMBER,
    pcsdetaileng CLOB,
    pcsdetailthai CLOB,
    pcsid NUMBER,
    prefixid NUMBER,
    sendmailflag NUMBER
);
