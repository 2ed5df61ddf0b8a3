CREATE TABLE lib_acqcreatehistory (
    acqitemid NUMBER,
    createdate VARCHAR2(30),
    createtime VARCHAR2(30),
    crtypeid NUMBER,
    officerid NUMBER,
    sgid NUMBER
);
