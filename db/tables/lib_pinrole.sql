CREATE TABLE lib_pinrole (
    officerid NUMBER,
    pinid NUMBER,
    pinorder NUMBER,
    title VARCHAR2(255)
);
