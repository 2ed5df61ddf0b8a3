CREATE TABLE lib_itemhistory (
    catactid VARCHAR2(50),
    dateact VARCHAR2(30),
    itemid VARCHAR2(50),
    locationid NUMBER,
    officerid NUMBER,
    pkey NUMBER,
    timeact VARCHAR2(30)
);
