CREATE TABLE lib_acqrecedithistory (
    editflag NUMBER,
    editid NUMBER,
    officerid NUMBER,
    editdate VARCHAR2(30),
    editformat VARCHAR2(255),
    edittime VARCHAR2(30)
);
