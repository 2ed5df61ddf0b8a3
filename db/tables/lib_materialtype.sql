CREATE TABLE lib_materialtype (
    acqflag NUMBER,
    mattypeid NUMBER,
    mattypename VARCHAR2(255)
);
