CREATE TABLE lib_gbcommand (
    cmdid NUMBER,
    cmdname VARCHAR2(255),
    cmdtype VARCHAR2(255),
    req2val VARCHAR2(255)
);
