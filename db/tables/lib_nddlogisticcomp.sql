CREATE TABLE lib_nddlogisticcomp (
    logisticcompname VARCHAR2(255)
);
