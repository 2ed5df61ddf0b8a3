-- REPLACE_ALPHAB(field, code): a MARC field as plain text for display (SolrIndex.getArticleSource):
-- the delimiter of the given subfield code is dropped, every other subfield delimiter becomes a space.
CREATE OR REPLACE FUNCTION replace_alphab(v CLOB, code VARCHAR2) RETURN CLOB
DETERMINISTIC AS
BEGIN
  RETURN TRIM(REGEXP_REPLACE(REPLACE(v, CHR(31) || code, ''), CHR(31) || '.', ' '));
END;
/
