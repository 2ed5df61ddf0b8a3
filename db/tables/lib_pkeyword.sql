-- The records that post to the keyword index's headings (lib_ikeyword).
CREATE TABLE lib_pkeyword (
    postid NUMBER,
    indexid NUMBER,
    bibid VARCHAR2(50),
    tagid VARCHAR2(10)
);
