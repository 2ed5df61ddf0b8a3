CREATE TABLE lib_acqthkdoc (
    createdate VARCHAR2(30),
    officerid NUMBER,
    printflag NUMBER,
    senddate VARCHAR2(30),
    senddocno VARCHAR2(255),
    sendflag NUMBER,
    thkbody CLOB,
    thkfooter VARCHAR2(255),
    thkid NUMBER,
    thkno VARCHAR2(255),
    thkpatron VARCHAR2(255),
    thkposition VARCHAR2(255),
    thksubject VARCHAR2(255),
    thkto VARCHAR2(255),
    vdid NUMBER
);
