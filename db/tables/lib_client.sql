CREATE TABLE lib_client (
    clientid NUMBER,
    computername VARCHAR2(255),
    locationid NUMBER,
    mcaddress VARCHAR2(255),
    registname VARCHAR2(255),
    status NUMBER,
    useronlineid NUMBER
);
CREATE SEQUENCE lib_client_seq;
