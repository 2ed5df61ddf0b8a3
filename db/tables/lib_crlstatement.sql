-- statementid comes from the database (the program inserts returning it).
CREATE SEQUENCE lib_crlstatement_seq;
CREATE TABLE lib_crlstatement (
    condtid SMALLINT,
    crlid NUMBER,
    fieldid NUMBER,
    linkstatement VARCHAR2(255),
    statementgrp VARCHAR2(255),
    statementid NUMBER DEFAULT (NEXT VALUE FOR lib_crlstatement_seq),
    value1 VARCHAR2(4000),
    value2 VARCHAR2(4000)
);
