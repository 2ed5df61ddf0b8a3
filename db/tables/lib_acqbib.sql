CREATE TABLE lib_acqbib (
    acqbibid NUMBER,
    author VARCHAR2(255),
    bibid VARCHAR2(50),
    edition VARCHAR2(255),
    isbn NUMBER,
    langcode NUMBER,
    mattypeid NUMBER,
    mediatype NUMBER,
    newbibflag NUMBER,
    noqty NUMBER,
    patronid NUMBER,
    prioid NUMBER,
    publisherid NUMBER,
    reason NUMBER,
    repeatflag NUMBER,
    repeatnote CLOB,
    systemrequire VARCHAR2(255),
    title NUMBER,
    upid NUMBER,
    vdid NUMBER,
    year VARCHAR2(255)
);
CREATE SEQUENCE lib_acqbib_seq;
