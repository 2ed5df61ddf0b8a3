CREATE TABLE lib_acqbookfairitem (
    acqitemid NUMBER,
    bfid NUMBER
);
