CREATE TABLE lib_acqedbcreatehistory (
    edbcreatedate VARCHAR2(30),
    edbcreatetime VARCHAR2(30),
    edbid NUMBER,
    esgid NUMBER,
    officerid NUMBER
);
