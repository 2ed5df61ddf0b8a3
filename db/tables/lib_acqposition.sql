CREATE TABLE lib_acqposition (
    positionid NUMBER,
    positionnameeng VARCHAR2(255),
    positionnamethai VARCHAR2(255)
);
-- A new position (011 FrmPOACQPOSITION) inserts without positionid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_acqposition_id BEFORE INSERT ON lib_acqposition FOR EACH ROW
    :new.positionid := NVL(:new.positionid, (SELECT NVL(MAX(positionid), 0) + 1 FROM lib_acqposition));
