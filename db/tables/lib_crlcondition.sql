CREATE TABLE lib_crlcondition (
    condtid NUMBER,
    condtvalue2 VARCHAR2(255)
);
