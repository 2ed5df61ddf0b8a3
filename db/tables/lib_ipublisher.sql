-- The publisher index's headings (IndexApp.Index); lib_ppublisher holds the records that post to them.
CREATE TABLE lib_ipublisher (
    indexid NUMBER,
    numbersort VARCHAR2(255),
    phrasesort VARCHAR2(1000),
    phrasedisplay VARCHAR2(2000),
    keyword VARCHAR2(1000)
);
