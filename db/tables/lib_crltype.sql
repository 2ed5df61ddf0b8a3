-- typeid is NUMBER(4), read as Int16.
CREATE TABLE lib_crltype (
    gbflag NUMBER,
    typeid SMALLINT,
    typename VARCHAR2(255),
    typestatus NUMBER
);
