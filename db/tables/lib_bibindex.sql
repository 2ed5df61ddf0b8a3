CREATE TABLE lib_bibindex (
    bibid VARCHAR2(50),
    indexapp NUMBER,
    indexmode NUMBER,
    indexsolr NUMBER,
    indexz39 NUMBER,
    skipapp NUMBER,
    skipsolr NUMBER,
    skipz39 NUMBER
);
