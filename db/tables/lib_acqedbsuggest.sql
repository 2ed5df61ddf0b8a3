CREATE TABLE lib_acqedbsuggest (
    causeid NUMBER,
    esgdate VARCHAR2(30),
    esgdescription CLOB,
    esgid NUMBER,
    esglink VARCHAR2(255),
    esgreason VARCHAR2(255),
    esgrepeatflag NUMBER,
    esgrepeatnote CLOB,
    esgstatus NUMBER,
    esgtitle VARCHAR2(255),
    esgvdid NUMBER,
    suggestuserid NUMBER
);
