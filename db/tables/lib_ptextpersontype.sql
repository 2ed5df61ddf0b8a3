CREATE TABLE lib_ptextpersontype (
    extpersonnameeng VARCHAR2(255),
    extpersonnamethai VARCHAR2(255),
    extpersontypeid NUMBER
);
-- A new outside person type (010 FrmExtType) inserts without extpersontypeid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_ptextpersontype_id BEFORE INSERT ON lib_ptextpersontype FOR EACH ROW
    :new.extpersontypeid := NVL(:new.extpersontypeid, (SELECT NVL(MAX(extpersontypeid), 0) + 1 FROM lib_ptextpersontype));
