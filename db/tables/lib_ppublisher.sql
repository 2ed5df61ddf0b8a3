-- The records that post to the publisher index's headings (lib_ipublisher).
CREATE TABLE lib_ppublisher (
    postid NUMBER,
    indexid NUMBER,
    bibid VARCHAR2(50),
    tagid VARCHAR2(10)
);
