CREATE TABLE lib_srltag (
    description CLOB,
    repeatable VARCHAR2(255),
    tagid VARCHAR2(50),
    tagname VARCHAR2(255)
);
