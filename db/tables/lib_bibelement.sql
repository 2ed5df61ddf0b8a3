CREATE TABLE lib_bibelement (
    author VARCHAR2(255),
    bibid VARCHAR2(50),
    edition VARCHAR2(255),
    publication VARCHAR2(255),
    title VARCHAR2(255)
);
