CREATE TABLE lib_acqrecprio (
    prioid NUMBER,
    priority VARCHAR2(255)
);
