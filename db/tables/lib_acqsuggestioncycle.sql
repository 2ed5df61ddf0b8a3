CREATE TABLE lib_acqsuggestioncycle (
    cycdesc VARCHAR2(255),
    cycid NUMBER,
    enddate VARCHAR2(30),
    startdate VARCHAR2(30)
);
-- A new suggestion cycle (011 FrmPOAcqMain) inserts without cycid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqsuggestioncycle_id BEFORE INSERT ON lib_acqsuggestioncycle FOR EACH ROW
    :new.cycid := NVL(:new.cycid, (SELECT NVL(MAX(cycid), 0) + 1 FROM lib_acqsuggestioncycle));
