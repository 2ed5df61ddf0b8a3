CREATE TABLE lib_ptofficerrole (
    roleid NUMBER,
    roleinitial VARCHAR2(255)
);
