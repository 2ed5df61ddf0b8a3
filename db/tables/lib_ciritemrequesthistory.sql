CREATE TABLE lib_ciritemrequesthistory (
    officerid NUMBER,
    reqactid NUMBER,
    reqdate VARCHAR2(30),
    reqtime VARCHAR2(30),
    requestid NUMBER
);
