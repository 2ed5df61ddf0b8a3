CREATE TABLE lib_bibstatus (
    bibstatusid NUMBER,
    bibstatusname VARCHAR2(255)
);
