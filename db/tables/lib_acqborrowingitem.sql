CREATE TABLE lib_acqborrowingitem (
    acqitemid NUMBER,
    brcid VARCHAR2(50)
);
