CREATE TABLE lib_claimhistory (
    claimdate VARCHAR2(30),
    claimhisid NUMBER,
    claimtime VARCHAR2(30),
    claimtype VARCHAR2(255),
    itemid VARCHAR2(50),
    userid NUMBER
);
