CREATE TABLE lib_holiday (
    holdate VARCHAR2(30),
    holdesc VARCHAR2(255),
    holfixflag NUMBER
);
