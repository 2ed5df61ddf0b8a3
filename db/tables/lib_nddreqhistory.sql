CREATE TABLE lib_nddreqhistory (
    actpersonid NUMBER,
    condid NUMBER,
    requestid NUMBER,
    userflag NUMBER
);
