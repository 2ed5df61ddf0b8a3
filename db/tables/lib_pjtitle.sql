-- The records that post to the jtitle index's headings (lib_ijtitle).
CREATE TABLE lib_pjtitle (
    postid NUMBER,
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    tagid VARCHAR2(10)
);
