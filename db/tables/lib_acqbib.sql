CREATE TABLE lib_acqbib (
    acqbibid NUMBER,
    author VARCHAR2(255),
    bibid VARCHAR2(50),
    edition VARCHAR2(255),
    isbn VARCHAR2(255),
    langcode VARCHAR2(255),
    mattypeid NUMBER,
    mediatype NUMBER,
    newbibflag NUMBER,
    noqty NUMBER,
    patronid NUMBER,
    prioid NUMBER,
    publisherid NUMBER,
    reason VARCHAR2(255),
    repeatflag NUMBER,
    repeatnote CLOB,
    systemrequire VARCHAR2(255),
    title VARCHAR2(255),
    upid NUMBER,
    vdid NUMBER,
    year VARCHAR2(255)
);
CREATE SEQUENCE lib_acqbib_seq;
