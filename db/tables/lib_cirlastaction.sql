CREATE TABLE lib_cirlastaction (
    ciractid NUMBER,
    lastactdate VARCHAR2(30),
    lastacttime VARCHAR2(30),
    officerid NUMBER,
    userid NUMBER
);
