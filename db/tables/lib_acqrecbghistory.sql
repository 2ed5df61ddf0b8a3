CREATE TABLE lib_acqrecbghistory (
    bghisdate VARCHAR2(30),
    bghistime VARCHAR2(30),
    bghistoryflag NUMBER,
    databefore VARCHAR2(4000),
    dataafter VARCHAR2(4000),
    budgetid NUMBER,
    officerid NUMBER
);
