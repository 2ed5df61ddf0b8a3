CREATE TABLE lib_bibhandle (
    bibid VARCHAR2(50),
    ipaddress VARCHAR2(255),
    officerid NUMBER,
    usebibdate VARCHAR2(30),
    usebibtime VARCHAR2(30)
);
