CREATE TABLE lib_ptofficergroup (
    offgrpdescript CLOB,
    offgrpid NUMBER,
    offgrpname VARCHAR2(255),
    offgrpstatus VARCHAR2(255)
);
