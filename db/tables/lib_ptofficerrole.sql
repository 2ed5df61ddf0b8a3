CREATE TABLE lib_ptofficerrole (
    roleid NUMBER,
    roleinitial VARCHAR2(255),
    rolename VARCHAR2(255),
    parentid NUMBER,
    sysid NUMBER,
    priority NUMBER
);
