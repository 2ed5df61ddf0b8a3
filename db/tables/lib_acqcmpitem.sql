CREATE TABLE lib_acqcmpitem (
    acqitemid NUMBER,
    cmpid NUMBER
);
