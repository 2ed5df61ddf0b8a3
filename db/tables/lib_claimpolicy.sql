CREATE TABLE lib_claimpolicy (
    claimperiod VARCHAR2(255),
    time VARCHAR2(30)
);
