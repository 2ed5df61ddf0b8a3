CREATE TABLE lib_language (
    acqflag NUMBER,
    authflag NUMBER,
    langcode VARCHAR2(255),
    langname VARCHAR2(255),
    langnameeng VARCHAR2(255),
    langnamethai VARCHAR2(255)
);
