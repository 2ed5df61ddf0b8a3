CREATE TABLE lib_dccrosswalk (
    dccrswkid NUMBER,
    dcelid NUMBER,
    mainconvert VARCHAR2(255),
    subfield CLOB,
    subfieldcheck CLOB,
    tagid VARCHAR2(50),
    priority VARCHAR2(10)
);
