CREATE TABLE lib_srltemplate (
    indicator1 VARCHAR2(255),
    indicator2 VARCHAR2(255),
    tmpdata CLOB,
    tmpid NUMBER,
    tmpname VARCHAR2(255),
    tmptagid NUMBER
);
