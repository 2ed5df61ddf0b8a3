-- v_bib008cf for the create lists (CreateList): the 008 positions of computer files
CREATE VIEW v_bib008cf AS
SELECT d.bibid, substr(d.subfield, 27, 1) pos26
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) = 'm';
