CREATE TABLE lib_acqprio (
    priodescript CLOB,
    prioid NUMBER,
    prioname VARCHAR2(255),
    prionameeng VARCHAR2(255),
    weight NUMBER
);
