CREATE TABLE lib_holidayedithistory (
    actdate VARCHAR2(30),
    acttime VARCHAR2(30),
    hldactid NUMBER,
    holdate VARCHAR2(30),
    locationid NUMBER,
    officerid NUMBER
);
