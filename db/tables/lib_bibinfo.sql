CREATE TABLE lib_bibinfo (
    author VARCHAR2(255),
    b VARCHAR2(255),
    bibid VARCHAR2(50),
    bibstatusid NUMBER,
    callnumber NUMBER,
    edition VARCHAR2(255),
    lang VARCHAR2(255),
    mattypeid NUMBER,
    pubbeyear NUMBER,
    publisher VARCHAR2(255),
    rdsst VARCHAR2(255),
    recid NUMBER,
    title VARCHAR2(255),
    callnumbersort VARCHAR2(255)
);
