CREATE TABLE lib_acqnotordercause (
    causeeng VARCHAR2(255),
    causeid NUMBER,
    causethai VARCHAR2(255),
    pcsdetaileng CLOB,
    pcsdetailthai CLOB
);
-- A new cause for not ordering (011 FrmPOAcqNotAcq, 001 DlgNotAcq) inserts without causeid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqnotordercause_id BEFORE INSERT ON lib_acqnotordercause FOR EACH ROW
    :new.causeid := NVL(:new.causeid, (SELECT NVL(MAX(causeid), 0) + 1 FROM lib_acqnotordercause));
