CREATE TABLE lib_initemplate (
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    "require" VARCHAR2(255),
    subfield CLOB,
    subtype VARCHAR2(255),
    tagid VARCHAR2(50),
    type VARCHAR2(255)
);
