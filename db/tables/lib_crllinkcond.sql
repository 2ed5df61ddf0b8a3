CREATE TABLE lib_crllinkcond (
    condtid NUMBER,
    fieldid NUMBER
);
