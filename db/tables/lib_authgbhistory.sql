CREATE TABLE lib_authgbhistory (
    authhisid NUMBER,
    authid VARCHAR2(50),
    dataafter CLOB,
    databefore CLOB,
    gbcompletest VARCHAR2(255),
    gbdate VARCHAR2(30),
    gbtime VARCHAR2(30),
    listarticle VARCHAR2(255),
    listauth VARCHAR2(255),
    listbib VARCHAR2(255),
    officerid NUMBER
);
