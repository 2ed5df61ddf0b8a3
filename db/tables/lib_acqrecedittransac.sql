CREATE TABLE lib_acqrecedittransac (
    acqrecid NUMBER,
    editid NUMBER,
    edittransacid VARCHAR2(50),
    postdata CLOB,
    predata CLOB
);
