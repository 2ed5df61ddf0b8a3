CREATE TABLE lib_srlclaimlst (
    checkinid NUMBER,
    claimcnt NUMBER,
    claimflag VARCHAR2(255),
    claimlstid VARCHAR2(20),
    emailflag VARCHAR2(255),
    printflag VARCHAR2(255)
);
