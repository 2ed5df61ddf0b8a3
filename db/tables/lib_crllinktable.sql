CREATE TABLE lib_crllinktable (
    tableid NUMBER,
    typeid VARCHAR2(50)
);
