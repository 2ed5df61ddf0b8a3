CREATE TABLE lib_ciritemrequest (
    expiredate VARCHAR2(30),
    informdate VARCHAR2(30),
    itemid VARCHAR2(50),
    note CLOB,
    requestdate VARCHAR2(30),
    requestflag NUMBER,
    requestid NUMBER,
    requesttime VARCHAR2(30),
    userid NUMBER
);
CREATE SEQUENCE lib_ciritemrequest_seq;
