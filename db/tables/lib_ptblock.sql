CREATE TABLE lib_ptblock (
    blockcode VARCHAR2(255),
    blockdate VARCHAR2(30),
    blockid NUMBER,
    userid NUMBER
);
