-- v_bib007f for the create lists (CreateList): the 007 positions of category f
CREATE VIEW v_bib007f AS
SELECT bibid, substr(subfield, 1, 1) pos00, substr(subfield, 2, 1) pos01
FROM lib_bibdirdf WHERE tagid = '007' AND substr(subfield, 1, 1) = 'f';
