CREATE TABLE lib_authseealso (
    authid VARCHAR2(50),
    linenum VARCHAR2(255),
    refcontent CLOB,
    refid VARCHAR2(50),
    refindc1 VARCHAR2(255),
    refindc2 VARCHAR2(255),
    refsymbol VARCHAR2(255),
    reftag VARCHAR2(255)
);
