CREATE TABLE lib_acqtype (
    acqtypedesc VARCHAR2(255),
    acqtypeeng VARCHAR2(255),
    acqtypeid NUMBER
);
