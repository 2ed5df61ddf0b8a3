CREATE TABLE lib_circulation (
    borrofficer VARCHAR2(255),
    checkoutdate VARCHAR2(30),
    checkouttime VARCHAR2(30),
    checkouttype VARCHAR2(255),
    cirflag NUMBER,
    cirid NUMBER,
    cirnote CLOB,
    duedate VARCHAR2(30),
    duetime VARCHAR2(30),
    itemfine NUMBER,
    itemid VARCHAR2(50),
    periodtype VARCHAR2(255),
    recofficer VARCHAR2(255),
    renew NUMBER,
    returndate VARCHAR2(30),
    returntime VARCHAR2(30),
    returntype NUMBER,
    userid NUMBER,
    vtcidcheckout VARCHAR2(255),
    vtcidreturn VARCHAR2(255)
);
CREATE SEQUENCE lib_circulation_seq;
