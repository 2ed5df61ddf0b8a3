-- One changed record of a batch (linkid: its bibid, itemid, memberid...); gbdataid from the database.
CREATE SEQUENCE lib_gbdata_seq;
CREATE TABLE lib_gbdata (
    data CLOB,
    gbdataid NUMBER DEFAULT (NEXT VALUE FOR lib_gbdata_seq),
    gbid NUMBER,
    gbpostdata CLOB,
    gbpredata CLOB,
    linkid VARCHAR2(50)
);
