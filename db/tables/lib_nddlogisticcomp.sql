CREATE TABLE lib_nddlogisticcomp (
    logisticcompname VARCHAR2(255),
    logisticcompid NUMBER,
    trackinglink VARCHAR2(255)
);
