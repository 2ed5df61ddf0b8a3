-- v_bib008mp for the create lists (CreateList): the 008 positions of maps
CREATE VIEW v_bib008mp AS
SELECT d.bibid, substr(d.subfield, 26, 1) pos25
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) in ('e', 'f');
