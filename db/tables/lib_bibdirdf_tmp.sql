CREATE TABLE lib_bibdirdf_tmp (
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    linenumber NUMBER,
    officerid NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50)
);
