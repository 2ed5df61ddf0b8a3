-- categrpid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_authcategroup (
    categrpid INT AUTO_INCREMENT,
    categrpdesc VARCHAR2(255),
    categrpnameeng VARCHAR2(255),
    categrpnamethai VARCHAR2(255),
    categrpstatus VARCHAR2(255),
    cateid VARCHAR2(50),
    KEY (categrpid)
);
