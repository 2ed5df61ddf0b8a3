CREATE TABLE lib_nddreqitem (
    changeflag VARCHAR2(255),
    cirid NUMBER,
    copynum NUMBER,
    ddreqtypeid NUMBER,
    feeprice NUMBER,
    itemid VARCHAR2(50),
    jmarcid VARCHAR2(50),
    page VARCHAR2(255),
    rdcurrentprocess NUMBER,
    rditemid NUMBER,
    rdstatus NUMBER,
    requestid NUMBER
);
