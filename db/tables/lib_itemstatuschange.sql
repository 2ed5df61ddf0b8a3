CREATE TABLE lib_itemstatuschange (
    clientid NUMBER,
    itemid VARCHAR2(50),
    newstatus NUMBER,
    officerid NUMBER,
    oldstatus NUMBER
);
