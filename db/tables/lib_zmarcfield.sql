CREATE TABLE lib_zmarcfield (
    attribid NUMBER,
    marcfield CLOB,
    subfield CLOB
);
