CREATE TABLE lib_pjtitle (
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    tagid VARCHAR2(50)
);
