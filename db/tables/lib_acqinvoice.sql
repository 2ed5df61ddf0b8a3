CREATE TABLE lib_acqinvoice (
    invcode VARCHAR2(255),
    invdate VARCHAR2(30),
    invid NUMBER,
    picturepath VARCHAR2(255),
    vdid NUMBER
);
