CREATE TABLE lib_crl (
    crldescription CLOB,
    crlid NUMBER,
    crllistfield VARCHAR2(255),
    crlname VARCHAR2(255),
    crlprivacy VARCHAR2(255),
    crlstatus NUMBER,
    officerid NUMBER,
    typeid VARCHAR2(50)
);
