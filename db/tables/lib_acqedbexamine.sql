CREATE TABLE lib_acqedbexamine (
    edbexcno VARCHAR2(255),
    edbid NUMBER,
    status NUMBER,
    edbexcdate VARCHAR2(30),
    excteamid NUMBER,
    price NUMBER
);
