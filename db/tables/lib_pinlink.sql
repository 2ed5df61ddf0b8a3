CREATE TABLE lib_pinlink (
    defaultparameter CLOB,
    formid NUMBER,
    icon VARCHAR2(255),
    pinid NUMBER
);
