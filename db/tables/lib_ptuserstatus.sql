CREATE TABLE lib_ptuserstatus (
    statusengname VARCHAR2(255),
    statusid NUMBER,
    statusthainame VARCHAR2(255)
);
