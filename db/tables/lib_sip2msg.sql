CREATE TABLE lib_sip2msg (
    langcode VARCHAR2(255),
    checkoutok VARCHAR2(255),
    checkinok VARCHAR2(255),
    renewok VARCHAR2(255),
    patronblocked VARCHAR2(255),
    itemnotfound VARCHAR2(255)
);
