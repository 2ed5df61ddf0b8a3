CREATE TABLE lib_acqlinkcrtinvc (
    crtid VARCHAR2(50),
    invid NUMBER
);
