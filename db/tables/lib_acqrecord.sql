CREATE TABLE lib_acqrecord (
    acqreccode VARCHAR2(255),
    acqrecid NUMBER,
    acqrecstatusid NUMBER,
    acqrectypeid NUMBER,
    isbnissn VARCHAR2(255),
    title VARCHAR2(255)
);
