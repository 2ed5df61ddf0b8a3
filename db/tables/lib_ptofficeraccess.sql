CREATE TABLE lib_ptofficeraccess (
    offgrpid NUMBER,
    roleid NUMBER
);
