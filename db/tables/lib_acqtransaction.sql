-- acqtstid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqtransaction (
    acqitemid NUMBER,
    acqtstdate VARCHAR2(30),
    acqtstdocno VARCHAR2(255),
    acqtstid INT AUTO_INCREMENT,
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
    upid NUMBER,
    KEY (acqtstid)
);
