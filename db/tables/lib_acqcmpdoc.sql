CREATE TABLE lib_acqcmpdoc (
    cmpbody CLOB,
    cmpfooter VARCHAR2(255),
    cmpid NUMBER,
    cmpno VARCHAR2(255),
    cmppatron VARCHAR2(255),
    cmpposition VARCHAR2(255),
    cmpsubject VARCHAR2(255),
    cmpto VARCHAR2(255),
    createdate VARCHAR2(30),
    filepath VARCHAR2(255),
    officerid NUMBER,
    printflag NUMBER,
    senddate VARCHAR2(30),
    senddocno VARCHAR2(255),
    sendflag NUMBER,
    vdid NUMBER
);
