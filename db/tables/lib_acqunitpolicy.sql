CREATE TABLE lib_acqunitpolicy (
    amount NUMBER,
    balance NUMBER,
    balancetemp NUMBER,
    budgetid NUMBER,
    lendflag NUMBER,
    lendmoney VARCHAR2(255),
    officerid NUMBER,
    parentup NUMBER,
    recborrmoney VARCHAR2(255),
    rectransfmoney NUMBER,
    rootparent NUMBER,
    status NUMBER,
    transferflag NUMBER,
    transfermoney NUMBER,
    unitid NUMBER,
    upid NUMBER,
    userid NUMBER
);
