CREATE TABLE lib_acqquotationlist (
    acqitemid NUMBER,
    qtflag NUMBER,
    qtid NUMBER,
    PRIMARY KEY (qtid, acqitemid)
);
