CREATE TABLE lib_acqinteam (
    excteamid NUMBER,
    officerid NUMBER,
    position VARCHAR2(255)
);
