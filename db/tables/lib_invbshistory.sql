CREATE TABLE lib_invbshistory (
    actid NUMBER,
    officerid NUMBER,
    shelfid NUMBER
);
