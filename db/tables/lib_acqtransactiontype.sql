CREATE TABLE lib_acqtransactiontype (
    tstypeid NUMBER
);
