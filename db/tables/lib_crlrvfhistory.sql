CREATE TABLE lib_crlrvfhistory (
    crlactionid NUMBER,
    officerid NUMBER,
    rvfhisdate VARCHAR2(30),
    rvfhistime VARCHAR2(30),
    rvfid NUMBER
);
