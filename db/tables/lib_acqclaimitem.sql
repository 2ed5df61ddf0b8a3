CREATE TABLE lib_acqclaimitem (
    acqitemid NUMBER,
    claimid NUMBER
);
