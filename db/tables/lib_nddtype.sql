CREATE TABLE lib_nddtype (
    ddtypeid NUMBER,
    ddtypenameeng VARCHAR2(255),
    ddtypenamethai VARCHAR2(255)
);
