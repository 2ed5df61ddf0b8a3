CREATE TABLE lib_rdaabbreviations (
    abbreviation VARCHAR2(255),
    fullname VARCHAR2(255)
);
