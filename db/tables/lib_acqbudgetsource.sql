CREATE TABLE lib_acqbudgetsource (
    bgsourceid NUMBER,
    bgsourcename VARCHAR2(255),
    bgsourcenameeng VARCHAR2(255),
    useflag VARCHAR2(255)
);
