CREATE TABLE lib_authcategory (
    catedesc VARCHAR2(255),
    cateid VARCHAR2(50),
    catenameeng VARCHAR2(255),
    catenamethai VARCHAR2(255),
    catestatus VARCHAR2(255),
    catimg VARCHAR2(255)
);
