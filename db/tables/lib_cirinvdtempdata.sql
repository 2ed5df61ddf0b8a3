CREATE TABLE lib_cirinvdtempdata (
    align VARCHAR2(255),
    cirinvdtempid NUMBER,
    data CLOB,
    display VARCHAR2(255),
    invdpart VARCHAR2(255),
    invtempdataid NUMBER,
    name VARCHAR2(255),
    ordertext CLOB,
    querytext CLOB,
    visibletext NUMBER
);
CREATE SEQUENCE lib_cirinvdtempdata_seq;
