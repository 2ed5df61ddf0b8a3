CREATE TABLE lib_ciroffline (
    checkoutdate VARCHAR2(30),
    checkouttime VARCHAR2(30),
    flag NUMBER,
    importdate VARCHAR2(30),
    importtime VARCHAR2(30),
    itemid VARCHAR2(50),
    officeridcheckout VARCHAR2(255),
    userid NUMBER
);
