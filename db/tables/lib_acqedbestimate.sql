CREATE TABLE lib_acqedbestimate (
    edbid NUMBER,
    estdate VARCHAR2(30),
    estrank VARCHAR2(255),
    esttime VARCHAR2(30),
    userid NUMBER
);
