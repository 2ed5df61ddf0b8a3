CREATE TABLE lib_authhistory (
    authactid NUMBER,
    authhisid NUMBER,
    authid VARCHAR2(50),
    hiscomplete VARCHAR2(255),
    hisdate VARCHAR2(30),
    hisnote CLOB,
    histime VARCHAR2(30),
    officerid NUMBER
);
