CREATE TABLE lib_nddprocess (
    actdetail CLOB,
    processid NUMBER
);
