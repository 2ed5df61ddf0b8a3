CREATE TABLE lib_acqreportdoc (
    "body" CLOB,
    createdate VARCHAR2(30),
    createofficer VARCHAR2(255),
    createtime VARCHAR2(30),
    docid NUMBER,
    doctype NUMBER,
    memberid NUMBER,
    printflag NUMBER,
    sendmailflag NUMBER,
    subject VARCHAR2(255)
);
