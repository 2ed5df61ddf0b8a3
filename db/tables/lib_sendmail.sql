CREATE TABLE lib_sendmail (
    attach VARCHAR2(255),
    "body" CLOB,
    footnote CLOB,
    locationid NUMBER,
    mailfrom VARCHAR2(255),
    mailid NUMBER,
    mailto VARCHAR2(255),
    mailtypeid NUMBER,
    subject VARCHAR2(255)
);
