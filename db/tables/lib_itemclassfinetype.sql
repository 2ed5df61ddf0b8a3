CREATE TABLE lib_itemclassfinetype (
    finetype VARCHAR2(255),
    itemclassid NUMBER,
    locationid NUMBER
);
