CREATE TABLE lib_bibtagsample (
    sample VARCHAR2(255),
    tagid VARCHAR2(50)
);
