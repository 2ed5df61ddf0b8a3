CREATE TABLE lib_authlinkcate (
    authid VARCHAR2(50),
    categrpid VARCHAR2(50)
);
