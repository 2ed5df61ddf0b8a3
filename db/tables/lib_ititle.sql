CREATE TABLE lib_ititle (
    indexid NUMBER,
    numbersort VARCHAR2(255),
    phrasesort VARCHAR2(255)
);
