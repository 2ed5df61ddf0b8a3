-- v_bib008bk for the create lists (CreateList): the 008 positions of books
CREATE VIEW v_bib008bk AS
SELECT d.bibid, substr(d.subfield, 19, 4) pos1821, substr(d.subfield, 23, 1) pos22
FROM lib_bibdirdf d, lib_bibleader l WHERE d.bibid = l.bibid AND d.tagid = '008' AND substr(l.leader, 7, 1) in ('a', 't') and substr(l.leader, 8, 1) not in ('b', 'i', 's');
