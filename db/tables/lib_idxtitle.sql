CREATE TABLE lib_idxtitle (
    bibid VARCHAR2(50),
    tagid VARCHAR2(50),
    titletype VARCHAR2(10),
    title CLOB
);
