CREATE TABLE lib_acqrecitem (
    acqfield VARCHAR2(255),
    acqrectypeid NUMBER,
    itemfield VARCHAR2(255),
    itemid VARCHAR2(50)
);
