CREATE TABLE lib_accompanying (
    itemid VARCHAR2(50),
    itemidlinkto VARCHAR2(255)
);
