CREATE TABLE lib_collectionchange (
    clientid NUMBER,
    itemid VARCHAR2(50),
    newcollection VARCHAR2(255),
    officerid NUMBER,
    oldcollection VARCHAR2(255)
);
