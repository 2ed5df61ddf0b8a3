CREATE TABLE lib_acqotherexamine (
    excdate VARCHAR2(30),
    excno VARCHAR2(255),
    excteamid NUMBER,
    exctime VARCHAR2(30),
    invid NUMBER,
    note CLOB,
    officerid NUMBER,
    price NUMBER,
    status NUMBER,
    upid NUMBER
);
