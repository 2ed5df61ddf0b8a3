CREATE TABLE lib_nddlogisticcimp (
    logisticcompid NUMBER,
    logisticcompname VARCHAR2(255)
);
