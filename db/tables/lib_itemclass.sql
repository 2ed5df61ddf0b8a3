CREATE TABLE lib_itemclass (
    borlibflag VARCHAR2(255),
    cirmaxdaycheckout VARCHAR2(255),
    ddstatus NUMBER,
    grpid NUMBER,
    holdflag VARCHAR2(255),
    insurevalue VARCHAR2(255),
    itemclassid NUMBER,
    itemclassname VARCHAR2(255),
    maxcirnum NUMBER,
    selfcirflag NUMBER DEFAULT 0,
    spccirtype VARCHAR2(255)
);
