CREATE TABLE lib_srljtag (
    description CLOB,
    repeatable VARCHAR2(255),
    tagid VARCHAR2(50),
    tagname VARCHAR2(255)
);
