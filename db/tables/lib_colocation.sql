CREATE TABLE lib_colocation (
    collectionid VARCHAR2(50),
    locationid NUMBER
);
