CREATE TABLE lib_opactags (
    bibid VARCHAR2(50),
    tagsword VARCHAR2(255)
);
