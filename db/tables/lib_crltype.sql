CREATE TABLE lib_crltype (
    gbflag NUMBER,
    typeid VARCHAR2(50),
    typename VARCHAR2(255),
    typestatus NUMBER
);
