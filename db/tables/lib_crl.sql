-- A saved create list; crlid comes from the database (the program inserts returning it), a new
-- list is active (crlstatus 1). typeid is the list type as NUMBER(4), read as Int16.
CREATE SEQUENCE lib_crl_seq;
CREATE TABLE lib_crl (
    crldescription CLOB,
    crlid NUMBER DEFAULT (NEXT VALUE FOR lib_crl_seq),
    crllistfield VARCHAR2(4000),
    crlname VARCHAR2(255),
    crlprivacy VARCHAR2(255),
    crlstatus NUMBER DEFAULT 1,
    officerid NUMBER,
    typeid SMALLINT
);
