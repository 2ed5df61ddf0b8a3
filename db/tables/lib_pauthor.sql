-- The records that post to the author index's headings (lib_iauthor).
CREATE TABLE lib_pauthor (
    postid NUMBER,
    indexid NUMBER,
    bibid VARCHAR2(50),
    tagid VARCHAR2(10)
);
