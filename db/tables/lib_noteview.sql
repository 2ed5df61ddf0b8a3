CREATE TABLE lib_noteview (
    noteid NUMBER,
    viewer VARCHAR2(255)
);
