CREATE TABLE lib_dccrosswalk (
    dccrswkid NUMBER,
    dcelid NUMBER,
    mainconvert VARCHAR2(255),
    subfield CLOB,
    subfieldcheck CLOB,
    tagid VARCHAR2(50),
    priority VARCHAR2(10)
);
-- A Dublin Core element's new MARC field (011 FrmDCMarcField) inserts without dccrswkid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_dccrosswalk_id BEFORE INSERT ON lib_dccrosswalk FOR EACH ROW
    :new.dccrswkid := NVL(:new.dccrswkid, (SELECT NVL(MAX(dccrswkid), 0) + 1 FROM lib_dccrosswalk));
