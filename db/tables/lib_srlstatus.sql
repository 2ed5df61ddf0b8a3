CREATE TABLE lib_srlstatus (
    srlstscolname VARCHAR2(255),
    srlstsdesc VARCHAR2(255),
    srlstsid NUMBER,
    srlstsname VARCHAR2(255),
    srlststbname VARCHAR2(255)
);
