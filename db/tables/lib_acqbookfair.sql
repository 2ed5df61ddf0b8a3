CREATE TABLE lib_acqbookfair (
    amount NUMBER,
    bfid NUMBER,
    createdate VARCHAR2(30),
    locationid NUMBER,
    officerid NUMBER,
    upid NUMBER
);
