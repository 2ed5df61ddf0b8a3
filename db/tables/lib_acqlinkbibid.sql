CREATE TABLE lib_acqlinkbibid (
    bibid VARCHAR2(50),
    createdate VARCHAR2(30),
    mybibid VARCHAR2(50),
    newbibflag NUMBER
);
