-- v_bib008cr for the create lists (CreateList): the 008 positions of continuing resources
CREATE VIEW v_bib008cr AS
SELECT d.bibid, substr(d.subfield, 19, 1) pos18, substr(d.subfield, 22, 1) pos21
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) = 'a' and substr(l.leader, 8, 1) in ('b', 'i', 's');
