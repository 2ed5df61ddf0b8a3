CREATE TABLE lib_ipolicy (
    display VARCHAR2(255),
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    policyid NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50),
    type VARCHAR2(255)
);
