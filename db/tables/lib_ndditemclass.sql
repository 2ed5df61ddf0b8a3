CREATE TABLE lib_ndditemclass (
    copyflag NUMBER,
    fileflag NUMBER,
    itemclassid NUMBER,
    realitemflag NUMBER
);
