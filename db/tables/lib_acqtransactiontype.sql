CREATE TABLE lib_acqtransactiontype (
    tstypeid NUMBER,
    tstypedetail VARCHAR2(255),
    negflag NUMBER,
    inserttype NUMBER
);
