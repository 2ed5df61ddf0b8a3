CREATE TABLE lib_acqthkitem (
    acqitemid NUMBER,
    thkid NUMBER
);
