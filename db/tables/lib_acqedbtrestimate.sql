CREATE TABLE lib_acqedbtrestimate (
    edbid NUMBER,
    esttrdate VARCHAR2(30),
    esttrrank VARCHAR2(255),
    esttrtime VARCHAR2(30),
    userid NUMBER
);
