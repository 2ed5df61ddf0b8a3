CREATE TABLE lib_pjsubject (
    indexid NUMBER,
    jmarcid VARCHAR2(50)
);
