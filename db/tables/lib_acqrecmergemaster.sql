CREATE TABLE lib_acqrecmergemaster (
    acqrecid NUMBER,
    bibid VARCHAR2(50)
);
