CREATE TABLE lib_bibdirdf (
    authlink VARCHAR2(255),
    b VARCHAR2(255),
    bibid VARCHAR2(50),
    data CLOB,
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    linenumber NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50)
);
