CREATE TABLE lib_country (
    cntycode VARCHAR2(255),
    cntynameeng VARCHAR2(255),
    cntynamethai VARCHAR2(255)
);
