CREATE TABLE lib_acqrecsource (
    acqrecsource VARCHAR2(255),
    acqrecsourceid NUMBER
);
