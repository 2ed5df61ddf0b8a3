CREATE TABLE lib_ptfinlinkcir (
    fintransacid NUMBER,
    ftid NUMBER
);
