-- v_bib008mu for the create lists (CreateList): the 008 positions of music
CREATE VIEW v_bib008mu AS
SELECT d.bibid, substr(d.subfield, 19, 2) pos1819
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) in ('c', 'd', 'i', 'j');
