-- v_bib007s for the create lists (CreateList): the 007 positions of category s
CREATE VIEW v_bib007s AS
SELECT bibid, substr(subfield, 1, 1) pos00, substr(subfield, 2, 1) pos01
FROM lib_bibdirdf WHERE tagid = '007' AND substr(subfield, 1, 1) = 's';
