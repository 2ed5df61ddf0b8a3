CREATE TABLE lib_ddlocation (
    ddlocationid NUMBER,
    ddlocationname VARCHAR2(255),
    ddlocationstatus VARCHAR2(255) DEFAULT '1'
);
-- A new document-delivery point (011 FrmAddDDLocation) inserts without ddlocationid (Oracle numbers it):
-- the database gives the next after the highest.
CREATE TRIGGER lib_ddlocation_id BEFORE INSERT ON lib_ddlocation FOR EACH ROW
    :new.ddlocationid := NVL(:new.ddlocationid, (SELECT NVL(MAX(ddlocationid), 0) + 1 FROM lib_ddlocation));
