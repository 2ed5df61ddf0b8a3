CREATE TABLE lib_authincomplete (
    countauth VARCHAR2(255),
    typeid VARCHAR2(50),
    typenameeng VARCHAR2(255),
    typenamethai VARCHAR2(255)
);
