CREATE TABLE lib_p0 (
    bibid VARCHAR2(50),
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    postid NUMBER,
    tagid VARCHAR2(50)
);
