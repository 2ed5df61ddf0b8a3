CREATE TABLE lib_ptagencies (
    agenciescode VARCHAR2(255),
    agenciesid NUMBER,
    initialeng VARCHAR2(255),
    initialthai VARCHAR2(255),
    nameeng VARCHAR2(255),
    namethai VARCHAR2(255),
    parentid NUMBER,
    positionid NUMBER,
    statusid NUMBER
);
CREATE SEQUENCE lib_ptagencies_seq;
