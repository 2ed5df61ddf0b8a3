CREATE TABLE lib_srljmarcindex (
    checkinid NUMBER,
    jmarcid VARCHAR2(50),
    recid NUMBER,
    leader VARCHAR2(255)
);
