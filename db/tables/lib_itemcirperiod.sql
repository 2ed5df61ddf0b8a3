CREATE TABLE lib_itemcirperiod (
    cirperiod VARCHAR2(255),
    itemid VARCHAR2(50)
);
