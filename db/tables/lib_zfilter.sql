CREATE TABLE lib_zfilter (
    subfield CLOB,
    tagid VARCHAR2(50)
);
