CREATE TABLE lib_acqrecunitrole (
    officerid NUMBER,
    unitid NUMBER
);
