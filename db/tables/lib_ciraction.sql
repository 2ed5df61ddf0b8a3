CREATE TABLE lib_ciraction (
    ciractdesc VARCHAR2(255),
    ciractid NUMBER,
    ciractname VARCHAR2(255)
);
