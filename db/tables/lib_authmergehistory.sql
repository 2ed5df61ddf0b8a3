CREATE TABLE lib_authmergehistory (
    authid VARCHAR2(50),
    date_time VARCHAR2(30),
    mergeid NUMBER,
    useracc VARCHAR2(255)
);
