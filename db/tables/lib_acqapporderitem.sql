CREATE TABLE lib_acqapporderitem (
    acqitemid NUMBER,
    apporid NUMBER
);
