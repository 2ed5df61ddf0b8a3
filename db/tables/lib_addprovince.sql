CREATE TABLE lib_addprovince (
    provinceid VARCHAR2(50),
    provincename VARCHAR2(255)
);
