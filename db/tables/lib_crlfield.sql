-- fieldtype: 0 shown and searched, 1 shown only, 2 searched only; gbflag 1: global update may
-- change it. fieldsql lists a coded field's values as (name, id).
CREATE TABLE lib_crlfield (
    fielddesc VARCHAR2(255),
    fieldid NUMBER,
    fieldsql CLOB,
    fieldstatus NUMBER DEFAULT 1,
    fieldtype NUMBER,
    listfieldname VARCHAR2(255),
    tablefieldname VARCHAR2(255),
    tableid NUMBER,
    gbflag NUMBER DEFAULT 0
);
