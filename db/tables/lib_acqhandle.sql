CREATE TABLE lib_acqhandle (
    acqbibid NUMBER,
    ipaddress VARCHAR2(255),
    officerid NUMBER,
    usebibdate VARCHAR2(30),
    usebibtime VARCHAR2(30)
);
