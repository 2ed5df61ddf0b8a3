-- The subject index's headings (IndexApp.Index); lib_psubject holds the records that post to them.
CREATE TABLE lib_isubject (
    indexid NUMBER,
    numbersort VARCHAR2(255),
    phrasesort VARCHAR2(1000),
    phrasedisplay VARCHAR2(2000),
    keyword VARCHAR2(1000)
);
