CREATE TABLE lib_pauthor (
    bibid VARCHAR2(50),
    indexid NUMBER
);
