CREATE TABLE lib_acqclaimpolicy (
    claimid NUMBER,
    claimperiod NUMBER,
    claimtype VARCHAR2(255)
);
