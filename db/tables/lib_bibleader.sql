CREATE TABLE lib_bibleader (
    bibid VARCHAR2(50),
    leader VARCHAR2(255)
);
