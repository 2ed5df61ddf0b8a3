CREATE TABLE lib_authaccessory (
    acccontent CLOB,
    accid NUMBER,
    accindc1 VARCHAR2(255),
    accindc2 VARCHAR2(255),
    acclinenum NUMBER,
    acctag VARCHAR2(255),
    authid VARCHAR2(50)
);
