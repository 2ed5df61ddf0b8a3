-- authhisid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_authhistory (
    authhisid INT AUTO_INCREMENT,
    authactid NUMBER,
    authid VARCHAR2(50),
    hiscomplete VARCHAR2(255),
    hisdate VARCHAR2(30),
    hisnote CLOB,
    histime VARCHAR2(30),
    officerid NUMBER,
    KEY (authhisid)
);
