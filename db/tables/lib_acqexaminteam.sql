CREATE TABLE lib_acqexaminteam (
    defaultflag NUMBER,
    excteamdesc VARCHAR2(255),
    excteamid NUMBER,
    useflag NUMBER
);
