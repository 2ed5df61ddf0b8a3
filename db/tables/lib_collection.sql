CREATE TABLE lib_collection (
    collectioncode VARCHAR2(255),
    collectionid VARCHAR2(50),
    collectioninitial VARCHAR2(255),
    collectionname VARCHAR2(255),
    feelost VARCHAR2(255),
    maxid NUMBER,
    mullost VARCHAR2(255)
);
