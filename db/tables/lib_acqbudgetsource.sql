CREATE TABLE lib_acqbudgetsource (
    bgsourceid NUMBER,
    bgsourcename VARCHAR2(255),
    bgsourcenameeng VARCHAR2(255),
    useflag VARCHAR2(255)
);
-- A new budget source (011 FrmPOACQBudgetsource) inserts without bgsourceid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqbudgetsource_id BEFORE INSERT ON lib_acqbudgetsource FOR EACH ROW
    :new.bgsourceid := NVL(:new.bgsourceid, (SELECT NVL(MAX(bgsourceid), 0) + 1 FROM lib_acqbudgetsource));
