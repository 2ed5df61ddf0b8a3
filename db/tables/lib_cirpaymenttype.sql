CREATE TABLE lib_cirpaymenttype (
    cpdelflag NUMBER,
    cpdesc VARCHAR2(255),
    cpid NUMBER,
    cpname VARCHAR2(255),
    cpstatus NUMBER
);
