CREATE TABLE lib_acqedbexamine (
    edbexcno VARCHAR2(255),
    edbid NUMBER,
    status NUMBER
);
