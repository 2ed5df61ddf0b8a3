CREATE TABLE lib_pj0 (
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    postid NUMBER,
    tagid VARCHAR2(50)
);
