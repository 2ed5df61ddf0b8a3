CREATE TABLE lib_crlfield (
    fielddesc VARCHAR2(255),
    fieldid NUMBER,
    fieldsql CLOB,
    fieldstatus NUMBER,
    fieldtype VARCHAR2(255),
    listfieldname VARCHAR2(255),
    tablefieldname VARCHAR2(255),
    tableid NUMBER,
    gbflag NUMBER
);
