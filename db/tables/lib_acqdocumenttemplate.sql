CREATE TABLE lib_acqdocumenttemplate (
    "body" CLOB,
    description CLOB,
    docabb VARCHAR2(255),
    docid NUMBER,
    docname VARCHAR2(255),
    doctype NUMBER,
    fax VARCHAR2(255),
    footer VARCHAR2(255),
    language VARCHAR2(255),
    locationid NUMBER,
    patron VARCHAR2(255),
    position VARCHAR2(255),
    subject VARCHAR2(255),
    tel VARCHAR2(255)
);
