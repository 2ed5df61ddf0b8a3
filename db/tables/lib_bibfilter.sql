CREATE TABLE lib_bibfilter (
    author VARCHAR2(255),
    bibid VARCHAR2(50),
    bibstatusid NUMBER,
    title VARCHAR2(255)
);
