CREATE TABLE lib_dcelement (
    dceldesc VARCHAR2(255),
    dcelid NUMBER,
    dcelname VARCHAR2(255)
);
