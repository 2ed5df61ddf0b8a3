CREATE TABLE lib_cirtransac (
    cirfintypeid NUMBER,
    cirid NUMBER,
    cirtransactypeid NUMBER,
    cpid NUMBER,
    fintransacid NUMBER,
    invoiceid VARCHAR2(50),
    lostid NUMBER,
    paymoney VARCHAR2(255),
    realpaymoney NUMBER,
    refdocid NUMBER,
    startmoney VARCHAR2(255),
    total NUMBER,
    totalmoney NUMBER,
    transacdate VARCHAR2(30),
    transacnote CLOB,
    transacofficer VARCHAR2(255),
    transactime VARCHAR2(30),
    userid NUMBER,
    vtcid NUMBER
);
CREATE SEQUENCE lib_cirtransac_seq;
