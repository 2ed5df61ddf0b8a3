CREATE TABLE lib_authaccessory (
    acccontent CLOB,
    accid NUMBER,
    accindc1 VARCHAR2(255),
    accindc2 VARCHAR2(255),
    acclinenum NUMBER,
    acctag VARCHAR2(255),
    authid VARCHAR2(50)
);
-- An authority record's fields (003 FrmWorksheet, FcGenerateAuthRec, FcGenerateSQL,
-- FrmManageSubject; 004 FcGenerateAuthRec; 007 FrmGbCommand) insert without accid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_authaccessory_id BEFORE INSERT ON lib_authaccessory FOR EACH ROW
    :new.accid := NVL(:new.accid, (SELECT NVL(MAX(accid), 0) + 1 FROM lib_authaccessory));
