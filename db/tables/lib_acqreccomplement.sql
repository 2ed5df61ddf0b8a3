CREATE TABLE lib_acqreccomplement (
    acqitemid NUMBER,
    cmpid NUMBER,
    officerid NUMBER,
    reccomment CLOB,
    recdate VARCHAR2(30),
    recflag NUMBER,
    recno VARCHAR2(255),
    recpqty NUMBER,
    rectime VARCHAR2(30),
    reqqty NUMBER
);
