CREATE TABLE lib_bibisbn (
    bibid VARCHAR2(50),
    isbnissn VARCHAR2(255),
    normalisbnissn VARCHAR2(255),
    tagid VARCHAR2(50)
);
