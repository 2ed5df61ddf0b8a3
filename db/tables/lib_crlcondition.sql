CREATE TABLE lib_crlcondition (
    condtid NUMBER,
    condtvalue2 VARCHAR2(255),
    condtname VARCHAR2(255),
    condtsymbol VARCHAR2(255),
    condtdesc VARCHAR2(255)
);
