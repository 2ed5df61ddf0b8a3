-- acqtransacid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqrectransac (
    acqitemid NUMBER,
    actid NUMBER,
    actualbalance NUMBER,
    actualcost NUMBER,
    availableamount NUMBER,
    forecastcost NUMBER,
    note CLOB,
    note000 CLOB,
    officerid NUMBER,
    reftransacid000000 VARCHAR2(255),
    refunit VARCHAR2(255),
    transacdate VARCHAR2(30),
    transactime VARCHAR2(30),
    unitid NUMBER,
    acqtransacid INT AUTO_INCREMENT,
    reftransacid NUMBER,
    KEY (acqtransacid)
);
