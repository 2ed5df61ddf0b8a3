CREATE TABLE lib_acqorderitem (
    acqitemid NUMBER,
    orderid NUMBER
);
