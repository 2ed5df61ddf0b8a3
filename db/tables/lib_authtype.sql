CREATE TABLE lib_authtype (
    typeid VARCHAR2(50),
    typenameeng VARCHAR2(255),
    typenamethai VARCHAR2(255)
);
