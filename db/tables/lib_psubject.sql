CREATE TABLE lib_psubject (
    bibid VARCHAR2(50),
    indexid NUMBER
);
