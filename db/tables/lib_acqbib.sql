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
-- A title requested from a gift's thanks (001 UcThanksResource) inserts without acqbibid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqbib_id BEFORE INSERT ON lib_acqbib FOR EACH ROW
    :new.acqbibid := NVL(:new.acqbibid, (SELECT NVL(MAX(acqbibid), 0) + 1 FROM lib_acqbib));
