CREATE TABLE lib_acqedbinvoice (
    edbinvid NUMBER
);
