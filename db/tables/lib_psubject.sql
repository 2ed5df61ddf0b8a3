-- The records that post to the subject index's headings (lib_isubject).
CREATE TABLE lib_psubject (
    postid NUMBER,
    indexid NUMBER,
    bibid VARCHAR2(50),
    tagid VARCHAR2(10)
);
