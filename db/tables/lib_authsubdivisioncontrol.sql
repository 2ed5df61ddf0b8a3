CREATE TABLE lib_authsubdivisioncontrol (
    authid VARCHAR2(50),
    subdivisionid VARCHAR2(50)
);
