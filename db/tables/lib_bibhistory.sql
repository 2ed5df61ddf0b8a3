CREATE TABLE lib_bibhistory (
    action VARCHAR2(255),
    bibid VARCHAR2(50),
    catactid VARCHAR2(50),
    dateact VARCHAR2(30),
    lastdate VARCHAR2(30),
    locationid NUMBER,
    officerid NUMBER,
    pkey NUMBER,
    timeact VARCHAR2(30)
);
