CREATE TABLE lib_authlinklang (
    authid VARCHAR2(50),
    langname VARCHAR2(255),
    langsymbol VARCHAR2(255),
    linkid NUMBER,
    linksubject VARCHAR2(255)
);
