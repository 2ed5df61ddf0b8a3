CREATE TABLE lib_bibctrlcode (
    code VARCHAR2(255),
    description CLOB,
    posid NUMBER
);
