CREATE TABLE lib_ciritemhold (
    bibid VARCHAR2(50),
    expireholddate VARCHAR2(30),
    holddate VARCHAR2(30),
    holdid NUMBER,
    holdstatus NUMBER,
    holdtime VARCHAR2(30),
    holdtype NUMBER,
    informdate VARCHAR2(30),
    itemid VARCHAR2(50),
    locationid NUMBER,
    queueno NUMBER,
    userid NUMBER,
    canceldate VARCHAR2(30),
    officerid NUMBER
);
CREATE SEQUENCE lib_ciritemhold_seq;
