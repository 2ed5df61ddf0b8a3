CREATE TABLE lib_acqrecedithistory (
    editflag NUMBER,
    editid NUMBER,
    officerid NUMBER
);
