CREATE TABLE lib_acqexaminteam (
    defaultflag NUMBER,
    excteamdesc VARCHAR2(255),
    excteamid NUMBER,
    useflag NUMBER
);
-- A new inspection team (011 FrmPOAcqAddExamin, 001 DlgPOAcqAddExamin) inserts without excteamid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqexaminteam_id BEFORE INSERT ON lib_acqexaminteam FOR EACH ROW
    :new.excteamid := NVL(:new.excteamid, (SELECT NVL(MAX(excteamid), 0) + 1 FROM lib_acqexaminteam));
