-- v_bib008vm for the create lists (CreateList): the 008 positions of visual materials
CREATE VIEW v_bib008vm AS
SELECT d.bibid, substr(d.subfield, 34, 1) pos33
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) in ('g', 'k', 'o', 'r');
