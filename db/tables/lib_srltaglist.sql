CREATE TABLE lib_srltaglist (
    holdingid VARCHAR2(50),
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    linenumber NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50)
);
