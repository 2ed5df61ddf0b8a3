CREATE TABLE lib_acqtransfer (
    docno VARCHAR2(255),
    officerid NUMBER,
    tnfamount NUMBER,
    tnfcode VARCHAR2(255),
    tnfdate VARCHAR2(30),
    tnfid NUMBER,
    tnfstatus NUMBER,
    tnftime VARCHAR2(30),
    transferee NUMBER,
    transferor NUMBER
);
