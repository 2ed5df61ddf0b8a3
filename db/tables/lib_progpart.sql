CREATE TABLE lib_progpart (
    partname VARCHAR2(255),
    partvalue VARCHAR2(255)
);
