-- v_bib008all for the create lists (CreateList): the 008 positions common to every material (POSaabb = 008/aa-bb)
CREATE VIEW v_bib008all AS
SELECT bibid, substr(subfield, 1, 6) pos0005, substr(subfield, 7, 1) pos06, substr(subfield, 8, 4) pos0710,
       substr(subfield, 12, 4) pos1114, substr(subfield, 16, 3) pos1517, substr(subfield, 36, 3) pos3537
FROM lib_bibdirdf WHERE tagid = '008';
