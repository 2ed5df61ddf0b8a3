CREATE TABLE lib_acqunit (
    parentunit NUMBER,
    unitcode VARCHAR2(255),
    unitid NUMBER,
    unitlevel NUMBER,
    unitnameeng VARCHAR2(255),
    unitnamethai VARCHAR2(255)
);
