CREATE TABLE lib_nddcollection (
    collectionid VARCHAR2(50)
);
