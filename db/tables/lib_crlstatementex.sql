CREATE TABLE lib_crlstatementex (
    condtid SMALLINT,
    fieldid NUMBER,
    statementid NUMBER,
    value VARCHAR2(255)
);
