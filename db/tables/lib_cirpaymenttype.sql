CREATE TABLE lib_cirpaymenttype (
    cpdelflag NUMBER,
    cpdesc VARCHAR2(255),
    cpid VARCHAR2(10),
    cpname VARCHAR2(255),
    cpstatus NUMBER
);
