CREATE TABLE lib_useronline (
    clientid NUMBER,
    ipaddress VARCHAR2(255),
    logindate VARCHAR2(8) DEFAULT TO_CHAR(SYSDATE + INTERVAL 543 YEAR, 'YYYYMMDD'),
    logintime VARCHAR2(6) DEFAULT TO_CHAR(SYSDATE, 'HH24MISS'),
    logoffdate VARCHAR2(30),
    note CLOB,
    officerid NUMBER,
    useronlineid NUMBER,
    version VARCHAR2(255),
    vtczoneid NUMBER,
    logofftime VARCHAR2(6)
);
