CREATE TABLE lib_acqrecprecate (
    acqrecid NUMBER,
    bibid VARCHAR2(50),
    itemid VARCHAR2(50)
);
