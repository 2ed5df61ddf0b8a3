CREATE TABLE lib_acqrecaction (
    actid NUMBER,
    action VARCHAR2(255)
);
