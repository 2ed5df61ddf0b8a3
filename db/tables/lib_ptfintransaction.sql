CREATE TABLE lib_ptfintransaction (
    fininvoicecode VARCHAR2(255),
    ftbalance NUMBER,
    ftcurrentamount NUMBER,
    ftdate VARCHAR2(30),
    ftfundtransac NUMBER,
    ftid NUMBER,
    fttime VARCHAR2(30),
    fttypeid NUMBER,
    officerid NUMBER,
    userid NUMBER
);
CREATE SEQUENCE lib_ptfintransaction_seq;
