-- The records that post to the jauthor index's headings (lib_ijauthor).
CREATE TABLE lib_pjauthor (
    postid NUMBER,
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    tagid VARCHAR2(10)
);
