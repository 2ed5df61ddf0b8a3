CREATE TABLE lib_acqedbtrialcomment (
    cmttrdate VARCHAR2(30),
    cmttrdetail CLOB,
    cmttrtime VARCHAR2(30),
    edbid NUMBER,
    userid NUMBER
);
