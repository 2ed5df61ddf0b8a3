CREATE TABLE lib_nddtype (
    ddtypeid NUMBER,
    ddtypenameeng VARCHAR2(255),
    ddtypenamethai VARCHAR2(255),
    defaultcost NUMBER,
    delivery VARCHAR2(255),
    file VARCHAR2(255),
    statusid NUMBER
);
