CREATE TABLE lib_crlstatementex (
    condtid NUMBER,
    fieldid NUMBER,
    statementid NUMBER,
    value VARCHAR2(255)
);
