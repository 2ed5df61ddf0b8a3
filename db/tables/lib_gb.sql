CREATE TABLE lib_gb (
    gbaction VARCHAR2(255),
    gbdate VARCHAR2(30),
    gbfield VARCHAR2(255),
    gbid NUMBER,
    gbmark VARCHAR2(255),
    gbrollbackst NUMBER,
    gbsql CLOB,
    gbtime VARCHAR2(30),
    officerid NUMBER,
    typeid VARCHAR2(50)
);
