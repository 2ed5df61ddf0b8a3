-- The records that post to the jsubject index's headings (lib_ijsubject).
CREATE TABLE lib_pjsubject (
    postid NUMBER,
    indexid NUMBER,
    jmarcid VARCHAR2(50),
    tagid VARCHAR2(10)
);
