CREATE TABLE lib_invbookcase (
    casecol VARCHAR2(255),
    caserow VARCHAR2(255),
    collectionid VARCHAR2(50),
    floorid NUMBER,
    invbcid NUMBER,
    invbcname VARCHAR2(255),
    invbcstatus NUMBER DEFAULT 1,
    itemclassid NUMBER,
    language VARCHAR2(255),
    mappath VARCHAR2(255)
);
