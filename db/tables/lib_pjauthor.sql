CREATE TABLE lib_pjauthor (
    indexid NUMBER,
    jmarcid VARCHAR2(50)
);
