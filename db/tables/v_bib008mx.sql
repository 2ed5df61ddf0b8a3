-- v_bib008mx for the create lists (CreateList): the 008 positions of mixed materials
CREATE VIEW v_bib008mx AS
SELECT d.bibid, substr(d.subfield, 24, 1) pos23
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) = 'p';
