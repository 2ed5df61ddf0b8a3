CREATE TABLE lib_acqtransaction (
    acqitemid NUMBER,
    acqtstdate VARCHAR2(30),
    acqtstdocno VARCHAR2(255),
    acqtstid NUMBER,
    acqtsttime VARCHAR2(30),
    balancestart NUMBER,
    bgsourceid NUMBER,
    budgetid NUMBER,
    edbflag NUMBER,
    note CLOB,
    realamount NUMBER,
    realbalance NUMBER,
    tempamount NUMBER,
    tempbalance NUMBER,
    tstypeid NUMBER,
    unitid NUMBER,
    upid NUMBER
);
