CREATE TABLE lib_nddlocation (
    duedateflag VARCHAR2(30),
    locationid NUMBER,
    pointdelflag VARCHAR2(255),
    filedelflag NUMBER,
    homedelflag NUMBER,
    mainlibflag NUMBER,
    shippingcost NUMBER
);
