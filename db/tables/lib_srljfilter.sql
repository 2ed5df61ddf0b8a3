CREATE TABLE lib_srljfilter (
    author VARCHAR2(255),
    bibid VARCHAR2(50),
    jmarcid VARCHAR2(50),
    lang VARCHAR2(255),
    locationid NUMBER,
    source VARCHAR2(255),
    title VARCHAR2(255),
    pubbeyear VARCHAR2(30),
    checkinid NUMBER
);
