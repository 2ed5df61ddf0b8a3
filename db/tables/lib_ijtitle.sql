CREATE TABLE lib_ijtitle (
    indexid NUMBER,
    keyword VARCHAR2(255),
    numbersort VARCHAR2(255),
    phrasedisplay VARCHAR2(255),
    phrasesort VARCHAR2(255)
);
