CREATE TABLE lib_ijauthor (
    indexid NUMBER
);
