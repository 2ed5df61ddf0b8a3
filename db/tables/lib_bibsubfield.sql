CREATE TABLE lib_bibsubfield (
    data CLOB,
    description CLOB,
    repeatable VARCHAR2(255),
    subfield CLOB,
    tagid VARCHAR2(50)
);
