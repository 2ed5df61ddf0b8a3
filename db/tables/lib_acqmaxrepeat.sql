CREATE TABLE lib_acqmaxrepeat (
    buyflag VARCHAR2(255),
    maxamount NUMBER,
    repeatid NUMBER
);
