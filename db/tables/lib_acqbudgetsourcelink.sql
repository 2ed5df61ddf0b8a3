CREATE TABLE lib_acqbudgetsourcelink (
    bgsourceid NUMBER,
    upid NUMBER
);
