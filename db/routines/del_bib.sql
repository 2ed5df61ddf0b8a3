-- del_bib(bibid): removes a catalogue record, its MARC fields and the rows built from them. The
-- caller (FrmMarcEditor, ACQ_RECORD) has already checked the items and updates the indexes after.
CREATE OR REPLACE PROCEDURE del_bib(p_bibid VARCHAR2) AS
BEGIN
  DELETE FROM lib_bibdirdf WHERE bibid = p_bibid;
  DELETE FROM lib_bibisbn WHERE bibid = p_bibid;
  DELETE FROM lib_idxtitle WHERE bibid = p_bibid;
  DELETE FROM lib_bibelement WHERE bibid = p_bibid;
  DELETE FROM lib_icallnumber WHERE bibid = p_bibid;
  DELETE FROM lib_bibleader WHERE bibid = p_bibid;
  DELETE FROM lib_bibinfo WHERE bibid = p_bibid;
END;
/
