CREATE TABLE lib_acqcurrency (
    code VARCHAR2(255),
    id NUMBER,
    lastupdate VARCHAR2(30),
    rate NUMBER
);
