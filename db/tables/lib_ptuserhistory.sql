CREATE TABLE lib_ptuserhistory (
    actdate VARCHAR2(30),
    acttime VARCHAR2(30),
    officerid NUMBER,
    ptactionid NUMBER,
    userid NUMBER
);
