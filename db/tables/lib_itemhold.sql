CREATE TABLE lib_itemhold (
    holdstatus NUMBER,
    itemid VARCHAR2(50)
);
