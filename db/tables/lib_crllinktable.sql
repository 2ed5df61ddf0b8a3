-- typeid is NUMBER(4), read as Int16.
CREATE TABLE lib_crllinktable (
    tableid NUMBER,
    typeid SMALLINT
);
