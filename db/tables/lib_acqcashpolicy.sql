CREATE TABLE lib_acqcashpolicy (
    cashid NUMBER,
    maxlimit NUMBER,
    normallimit NUMBER,
    useflag NUMBER
);
