CREATE TABLE lib_ptstudent (
    programid NUMBER,
    stuadmitdate VARCHAR2(30),
    studentid NUMBER,
    studentstatus NUMBER,
    stufinisheddate VARCHAR2(30),
    stulevel NUMBER,
    userid NUMBER
);
