CREATE TABLE lib_templatelinkauth (
    authtag VARCHAR2(255),
    authtype VARCHAR2(255),
    templateid VARCHAR2(50)
);
