CREATE TABLE lib_srlcheckinitem (
    checkinid NUMBER,
    itemid VARCHAR2(50),
    jmarcid VARCHAR2(50)
);
