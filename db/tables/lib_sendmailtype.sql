CREATE TABLE lib_sendmailtype (
    mailid NUMBER,
    mailtypeid NUMBER,
    mailtypename VARCHAR2(255),
    moduleid NUMBER
);
