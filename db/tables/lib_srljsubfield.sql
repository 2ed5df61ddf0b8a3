CREATE TABLE lib_srljsubfield (
    description CLOB,
    repeatable VARCHAR2(255),
    subfield CLOB,
    tagid VARCHAR2(50)
);
