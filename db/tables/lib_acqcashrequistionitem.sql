CREATE TABLE lib_acqcashrequistionitem (
    acqitemid NUMBER,
    crtid VARCHAR2(50)
);
