CREATE TABLE lib_icallnumber (
    bibid VARCHAR2(50),
    callnum VARCHAR2(255),
    callnumsort VARCHAR2(255),
    classnumber VARCHAR2(255),
    decimalnumber VARCHAR2(255),
    indexid NUMBER,
    initialletters VARCHAR2(255),
    tagid VARCHAR2(50)
);
