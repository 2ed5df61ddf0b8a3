-- Every title a record is indexed under (lib_idxtitle, kept by IDXTITLE_FNC.SAVE_TITLE).
CREATE OR REPLACE VIEW v_bibtitle AS
SELECT bibid, title FROM lib_idxtitle;
