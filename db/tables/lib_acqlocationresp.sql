CREATE TABLE lib_acqlocationresp (
    locationid NUMBER,
    officerid NUMBER
);
