-- cateid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_authcategory (
    cateid INT AUTO_INCREMENT,
    catedesc VARCHAR2(255),
    catenameeng VARCHAR2(255),
    catenamethai VARCHAR2(255),
    catestatus VARCHAR2(255),
    catimg VARCHAR2(255),
    KEY (cateid)
);
