CREATE TABLE lib_authmain (
    authid VARCHAR2(50),
    authindc1 VARCHAR2(255),
    authindc2 VARCHAR2(255),
    authlang VARCHAR2(255),
    authstatus VARCHAR2(255),
    authtag VARCHAR2(255),
    authviewcatalog VARCHAR2(255),
    authviewindex VARCHAR2(255),
    authviewopac VARCHAR2(255),
    complexrelationstatus VARCHAR2(255),
    headingstatus VARCHAR2(255),
    leader VARCHAR2(255),
    linklangstatus VARCHAR2(255),
    seealsostatus VARCHAR2(255),
    seeid VARCHAR2(50),
    seestatus VARCHAR2(255),
    typeid VARCHAR2(50)
);
