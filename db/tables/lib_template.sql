CREATE TABLE lib_template (
    dateact VARCHAR2(30),
    leader VARCHAR2(255),
    locationid NUMBER,
    ownerid VARCHAR2(50),
    shared VARCHAR2(255),
    templateid NUMBER,
    templatename VARCHAR2(255),
    templatetype VARCHAR2(255),
    timeact VARCHAR2(30)
);
