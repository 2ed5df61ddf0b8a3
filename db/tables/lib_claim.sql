CREATE TABLE lib_claim (
    claimtype VARCHAR2(255),
    itemid VARCHAR2(50),
    times VARCHAR2(30),
    userid NUMBER
);
