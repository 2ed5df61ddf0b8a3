CREATE TABLE lib_ptcardhistory (
    actdate VARCHAR2(30),
    acttime VARCHAR2(30),
    cardactionid NUMBER,
    cardid NUMBER,
    officerid NUMBER
);
