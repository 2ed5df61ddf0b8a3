CREATE TABLE lib_srlclaimhistory (
    claimlstid VARCHAR2(20),
    dateact VARCHAR2(30),
    locationid NUMBER,
    officerid NUMBER,
    timeact VARCHAR2(30),
    vdid NUMBER
);
