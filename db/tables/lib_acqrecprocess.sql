CREATE TABLE lib_acqrecprocess (
    activestatus NUMBER,
    orderid NUMBER,
    processid NUMBER,
    processname VARCHAR2(255)
);
