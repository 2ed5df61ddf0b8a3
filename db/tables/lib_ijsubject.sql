CREATE TABLE lib_ijsubject (
    indexid NUMBER
);
