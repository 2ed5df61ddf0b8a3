CREATE TABLE lib_acqsuggestion (
    causeid NUMBER,
    confirmflag NUMBER,
    langcode VARCHAR2(255),
    locationid NUMBER,
    mattypeid NUMBER,
    mediatype NUMBER,
    mergeid NUMBER,
    prioid NUMBER,
    sgauthor VARCHAR2(255),
    sgdate VARCHAR2(30),
    sgedition VARCHAR2(255),
    sgid NUMBER,
    sgisbn VARCHAR2(255),
    sgnetprice NUMBER,
    sgprice NUMBER,
    sgpublisher NUMBER,
    sgquantity NUMBER,
    sgreason VARCHAR2(255),
    sgrepeatflag NUMBER,
    sgrepeatnote CLOB,
    sgstatus NUMBER,
    sgtime VARCHAR2(30),
    sgtitle VARCHAR2(255),
    sgyear VARCHAR2(255),
    suggestuserid NUMBER,
    systemrequire VARCHAR2(255),
    unit VARCHAR2(255),
    upid NUMBER
);
-- A merged suggestion (001 DlgMerge) inserts without sgid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqsuggestion_id BEFORE INSERT ON lib_acqsuggestion FOR EACH ROW
    :new.sgid := NVL(:new.sgid, (SELECT NVL(MAX(sgid), 0) + 1 FROM lib_acqsuggestion));
