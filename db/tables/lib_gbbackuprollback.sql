CREATE TABLE lib_gbbackuprollback (
    gbdataid NUMBER,
    gbid NUMBER,
    gbpostdata CLOB,
    gbpredata CLOB,
    linkid NUMBER,
    status NUMBER
);
