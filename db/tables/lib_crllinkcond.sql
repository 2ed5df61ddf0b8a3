CREATE TABLE lib_crllinkcond (
    condtid SMALLINT,
    fieldid NUMBER
);
