CREATE TABLE lib_acqexamine (
    acqitemid NUMBER,
    excdate VARCHAR2(30),
    excno VARCHAR2(255),
    excteamid NUMBER,
    exctime VARCHAR2(30),
    invid NUMBER,
    note CLOB,
    price NUMBER,
    status NUMBER
);
