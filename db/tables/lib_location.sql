CREATE TABLE lib_location (
    address CLOB,
    locationfax VARCHAR2(255),
    locationid NUMBER,
    locationinitial VARCHAR2(255),
    locationname VARCHAR2(255),
    locationnameeng VARCHAR2(255),
    locationnamethai VARCHAR2(255),
    locationstatus NUMBER,
    locationtel VARCHAR2(255),
    lostday VARCHAR2(255),
    printrecievetype VARCHAR2(255),
    sendmailauth VARCHAR2(255),
    smtp VARCHAR2(255)
);
