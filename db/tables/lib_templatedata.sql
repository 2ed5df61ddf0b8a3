CREATE TABLE lib_templatedata (
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    linenumber NUMBER,
    "require" VARCHAR2(255),
    subfield CLOB,
    tagid VARCHAR2(50),
    templateid VARCHAR2(50)
);
