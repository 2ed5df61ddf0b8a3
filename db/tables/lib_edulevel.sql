CREATE TABLE lib_edulevel (
    levelid NUMBER,
    levelinitialeng VARCHAR2(255),
    levelinitialthai VARCHAR2(255),
    levelnameeng VARCHAR2(255),
    levelnamethai VARCHAR2(255),
    levelstatus NUMBER
);
CREATE SEQUENCE lib_edulevel_seq;
