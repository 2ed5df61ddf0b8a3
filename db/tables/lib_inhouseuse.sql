CREATE TABLE lib_inhouseuse (
    checkoutdate VARCHAR2(30),
    checkouttime VARCHAR2(30),
    itemid VARCHAR2(50),
    officeridcheckout VARCHAR2(255),
    officeridreturn VARCHAR2(255),
    olditemstatusid NUMBER,
    returndate VARCHAR2(30),
    returntime VARCHAR2(30),
    userid NUMBER
);
