CREATE TABLE lib_srljtaglist (
    authlink VARCHAR2(255),
    data CLOB,
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    jmarcid VARCHAR2(50),
    linenumber NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50)
);
