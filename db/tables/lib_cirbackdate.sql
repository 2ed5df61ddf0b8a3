CREATE TABLE lib_cirbackdate (
    cirid NUMBER,
    returndate VARCHAR2(30),
    returntime VARCHAR2(30),
    vtcid NUMBER
);
