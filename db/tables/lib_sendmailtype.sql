CREATE TABLE lib_sendmailtype (
    mailtypeid NUMBER,
    mailtypename VARCHAR2(255),
    moduleid NUMBER
);
