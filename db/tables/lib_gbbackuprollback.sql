CREATE TABLE lib_gbbackuprollback (
    gbdataid NUMBER,
    gbid NUMBER,
    gbpostdata CLOB,
    gbpredata CLOB,
    linkid VARCHAR2(50),
    status NUMBER
);
