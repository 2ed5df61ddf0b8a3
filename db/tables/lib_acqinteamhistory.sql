CREATE TABLE lib_acqinteamhistory (
    excdate VARCHAR2(30),
    excno VARCHAR2(255),
    excteamid NUMBER,
    officerid NUMBER,
    position NUMBER
);
