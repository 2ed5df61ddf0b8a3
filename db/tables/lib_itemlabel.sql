CREATE TABLE lib_itemlabel (
    callno VARCHAR2(255),
    itemid VARCHAR2(50),
    locationid NUMBER
);
