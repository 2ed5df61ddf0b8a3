CREATE TABLE lib_iauthor (
    indexid NUMBER
);
