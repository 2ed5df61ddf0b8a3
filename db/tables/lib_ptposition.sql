CREATE TABLE lib_ptposition (
    lineid NUMBER,
    positiondescript CLOB,
    positionid NUMBER,
    positionname VARCHAR2(255),
    positionnameeng VARCHAR2(255),
    positionnamethai VARCHAR2(255),
    positionstatus VARCHAR2(255)
);
CREATE SEQUENCE lib_ptposition_seq;
