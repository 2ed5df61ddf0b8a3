CREATE TABLE lib_sendmailresult (
    itemid VARCHAR2(50),
    message CLOB,
    moduleid NUMBER,
    senddate VARCHAR2(30),
    sendflag NUMBER,
    sendmailid NUMBER,
    sendtime VARCHAR2(30),
    userid NUMBER
);
