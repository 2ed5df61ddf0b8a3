CREATE TABLE lib_ndditemhistory (
    actid NUMBER,
    actpersonid NUMBER,
    rditemid NUMBER,
    userflag NUMBER
);
