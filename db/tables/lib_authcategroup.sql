CREATE TABLE lib_authcategroup (
    categrpdesc VARCHAR2(255),
    categrpid VARCHAR2(50),
    categrpnameeng VARCHAR2(255),
    categrpnamethai VARCHAR2(255),
    categrpstatus VARCHAR2(255),
    cateid VARCHAR2(50)
);
