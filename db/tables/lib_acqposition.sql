CREATE TABLE lib_acqposition (
    positionid NUMBER,
    positionnameeng VARCHAR2(255),
    positionnamethai VARCHAR2(255)
);
