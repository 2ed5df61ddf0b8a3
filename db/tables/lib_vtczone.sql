CREATE TABLE lib_vtczone (
    locationid NUMBER,
    vtccheckdel VARCHAR2(255),
    vtczonedescription CLOB,
    vtczoneid NUMBER,
    vtczonename VARCHAR2(255),
    vtczonestatus NUMBER
);
