CREATE TABLE lib_isubject (
    indexid NUMBER
);
