CREATE TABLE lib_acqapproveorder (
    amount NUMBER,
    appordate VARCHAR2(30),
    apporid NUMBER,
    apporno VARCHAR2(255),
    apporstatus NUMBER,
    apportime VARCHAR2(30),
    approverid NUMBER,
    balance NUMBER,
    balancetemp VARCHAR2(255),
    recoverflag NUMBER,
    transferflag NUMBER,
    upid NUMBER
);
