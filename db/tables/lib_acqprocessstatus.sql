CREATE TABLE lib_acqprocessstatus (
    pcsdetaileng CLOB,
    pcsdetailthai CLOB,
    pcsid NUMBER,
    sendmailflag NUMBER
);
