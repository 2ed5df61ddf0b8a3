CREATE TABLE lib_ptextpersontype (
    extpersonnameeng VARCHAR2(255),
    extpersonnamethai VARCHAR2(255),
    extpersontypeid NUMBER
);
