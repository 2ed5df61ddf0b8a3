CREATE TABLE lib_acqitem (
    acqbibid NUMBER,
    acqitemid NUMBER,
    acqtypeid NUMBER,
    approveflag NUMBER,
    apvcomment CLOB,
    bookshop NUMBER,
    causeid NUMBER,
    discount NUMBER,
    examineflag NUMBER,
    isbookfair NUMBER,
    itemid VARCHAR2(50),
    itemstatus NUMBER,
    locationid NUMBER,
    netprice NUMBER,
    note CLOB,
    origin VARCHAR2(255),
    originid NUMBER,
    patronid NUMBER,
    price NUMBER,
    processid NUMBER,
    recoverflag NUMBER,
    srlstatus NUMBER,
    transferflag NUMBER,
    unit NUMBER,
    upid NUMBER,
    vdid NUMBER
);
CREATE SEQUENCE lib_acqitem_seq;
-- Its copies (001 UcThanksResource) insert without acqitemid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqitem_id BEFORE INSERT ON lib_acqitem FOR EACH ROW
    :new.acqitemid := NVL(:new.acqitemid, (SELECT NVL(MAX(acqitemid), 0) + 1 FROM lib_acqitem));
