CREATE TABLE lib_invbchistory (
    actid NUMBER,
    invbcid NUMBER,
    officerid NUMBER
);
