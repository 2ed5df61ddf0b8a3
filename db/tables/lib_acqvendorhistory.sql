CREATE TABLE lib_acqvendorhistory (
    createdate VARCHAR2(30),
    createtime VARCHAR2(30),
    crtypeid NUMBER,
    officerid NUMBER,
    vdid NUMBER
);
