CREATE TABLE lib_bibtag (
    canmerge VARCHAR2(255),
    description CLOB,
    repeatable VARCHAR2(255),
    tagid VARCHAR2(50),
    tagname VARCHAR2(255)
);
