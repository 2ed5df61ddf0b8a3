CREATE TABLE lib_crlstatement (
    condtid NUMBER,
    crlid NUMBER,
    fieldid NUMBER,
    linkstatement VARCHAR2(255),
    statementgrp VARCHAR2(255),
    statementid NUMBER,
    value1 VARCHAR2(255),
    value2 VARCHAR2(255)
);
