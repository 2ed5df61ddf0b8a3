CREATE TABLE lib_ptstudent (
    programid NUMBER,
    stuadmitdate VARCHAR2(30),
    studentid VARCHAR2(255),
    studentstatus NUMBER,
    stufinisheddate VARCHAR2(30),
    stulevel NUMBER,
    userid NUMBER
);
