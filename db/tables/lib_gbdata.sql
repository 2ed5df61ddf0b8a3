CREATE TABLE lib_gbdata (
    data CLOB,
    gbdataid NUMBER,
    gbid NUMBER,
    gbpostdata CLOB,
    gbpredata CLOB,
    linkid NUMBER
);
