CREATE TABLE lib_ptitle (
    bibid VARCHAR2(50),
    indexid NUMBER,
    tagid VARCHAR2(50)
);
