CREATE TABLE lib_ciritemholdstatus (
    holdstatus NUMBER,
    statusnameeng VARCHAR2(255),
    statusnamethai VARCHAR2(255)
);
