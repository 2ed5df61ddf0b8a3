CREATE TABLE lib_ptcardtemplate (
    cardid NUMBER,
    cardname VARCHAR2(255),
    cardtypeid NUMBER,
    createdate VARCHAR2(30),
    isdefault VARCHAR2(255),
    template CLOB
);
CREATE SEQUENCE lib_ptcardtemplate_seq;
