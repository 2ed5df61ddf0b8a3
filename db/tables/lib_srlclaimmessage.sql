CREATE TABLE lib_srlclaimmessage (
    cdid NUMBER,
    language VARCHAR2(255),
    locationid NUMBER,
    acqtype VARCHAR2(255),
    subject VARCHAR2(1000),
    receiver VARCHAR2(1000),
    message1 VARCHAR2(4000),
    sender VARCHAR2(255),
    jobposition VARCHAR2(255)
);
