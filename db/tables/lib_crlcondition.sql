-- condtid and condtvalue2 are NUMBER(4) columns the program reads as Int16.
CREATE TABLE lib_crlcondition (
    condtid SMALLINT,
    condtvalue2 SMALLINT,
    condtname VARCHAR2(255),
    condtsymbol VARCHAR2(255),
    condtdesc VARCHAR2(255)
);
