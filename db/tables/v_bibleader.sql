-- v_bibleader for the create lists (CreateList): the leader positions of each bib record (LDRnn = leader/nn)
CREATE VIEW v_bibleader AS
SELECT bibid, substr(leader, 6, 1) ldr05, substr(leader, 7, 1) ldr06, substr(leader, 8, 1) ldr07,
       substr(leader, 18, 1) ldr17
FROM lib_bibleader;
