CREATE TABLE lib_bibctrlpos (
    data CLOB,
    description CLOB,
    material VARCHAR2(255),
    posid NUMBER,
    position VARCHAR2(255),
    tagid VARCHAR2(50)
);
