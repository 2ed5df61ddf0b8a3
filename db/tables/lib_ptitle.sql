-- The records that post to the title index's headings (lib_ititle).
CREATE TABLE lib_ptitle (
    postid NUMBER,
    indexid NUMBER,
    bibid VARCHAR2(50),
    tagid VARCHAR2(10)
);
