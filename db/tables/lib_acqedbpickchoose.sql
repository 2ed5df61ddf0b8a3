CREATE TABLE lib_acqedbpickchoose (
    edbid NUMBER,
    pchauthor VARCHAR2(255),
    pchdate VARCHAR2(30),
    pchid NUMBER,
    pchisbn VARCHAR2(255),
    pchprice NUMBER,
    pchstatus NUMBER DEFAULT 1,
    pchtime VARCHAR2(30),
    pchtitle VARCHAR2(255),
    repeatflag NUMBER,
    userid NUMBER
);
CREATE SEQUENCE lib_acqedbpickchoose_seq;
