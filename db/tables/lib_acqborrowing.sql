CREATE TABLE lib_acqborrowing (
    boramount NUMBER,
    borcode VARCHAR2(255),
    bordate VARCHAR2(30),
    borid NUMBER,
    borrower VARCHAR2(255),
    borstatus NUMBER,
    bortime VARCHAR2(30),
    bortype NUMBER,
    docno VARCHAR2(255),
    lender NUMBER,
    officerid NUMBER,
    payamount NUMBER,
    payflag NUMBER
);
