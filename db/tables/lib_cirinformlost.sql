CREATE TABLE lib_cirinformlost (
    cirid NUMBER,
    closedate VARCHAR2(30),
    closeofficer VARCHAR2(255),
    closetime VARCHAR2(30),
    closetype VARCHAR2(255),
    informdate VARCHAR2(30),
    informofficer VARCHAR2(255),
    informtime VARCHAR2(30),
    lostfee VARCHAR2(255),
    lostfine NUMBER,
    lostid NUMBER,
    lostitemprice NUMBER,
    note CLOB,
    "return" VARCHAR2(255),
    vtcid NUMBER
);
CREATE SEQUENCE lib_cirinformlost_seq;
