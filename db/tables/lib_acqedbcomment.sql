CREATE TABLE lib_acqedbcomment (
    cmtdate VARCHAR2(30),
    cmtdetail CLOB,
    cmttime VARCHAR2(30),
    edbid NUMBER,
    userid NUMBER
);
