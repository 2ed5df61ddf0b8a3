CREATE TABLE lib_crlhistory (
    crlactionid NUMBER,
    crlhisdate VARCHAR2(30),
    crlid NUMBER,
    officerid NUMBER
);
