-- IDXTITLE_FNC.SAVE_TITLE(bibid, title field, tag, type): keeps one title of a record for the title
-- index (lib_idxtitle), its subfield codes turned into spaces. SolrIndex and IndexSolr's OpacData
-- call it for tags 130, 210, 240, 245, 246 and 440 after clearing the record's rows.
CREATE OR REPLACE PACKAGE idxtitle_fnc AS
  PROCEDURE save_title(v_bibid VARCHAR2, v_title CLOB, v_tagid VARCHAR2, v_type VARCHAR2);
END;
/
CREATE OR REPLACE PACKAGE BODY idxtitle_fnc AS
  PROCEDURE save_title(v_bibid VARCHAR2, v_title CLOB, v_tagid VARCHAR2, v_type VARCHAR2) AS
  BEGIN
    INSERT INTO lib_idxtitle (bibid, tagid, titletype, title)
    VALUES (v_bibid, v_tagid, v_type, TRIM(REGEXP_REPLACE(v_title, CHR(31) || '.', ' ')));
  END;
END;
/
