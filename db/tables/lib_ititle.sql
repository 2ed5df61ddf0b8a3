-- The title index's headings (IndexApp.Index); lib_ptitle holds the records that post to them.
CREATE TABLE lib_ititle (
    indexid NUMBER,
    numbersort VARCHAR2(255),
    phrasesort VARCHAR2(1000),
    phrasedisplay VARCHAR2(2000),
    keyword VARCHAR2(1000)
);
