CREATE TABLE lib_acqquotation (
    createdate VARCHAR2(30),
    officerid NUMBER,
    printdate VARCHAR2(30),
    printflag NUMBER,
    qtbody CLOB,
    qtenddate VARCHAR2(30),
    qtfax VARCHAR2(255),
    qtflag NUMBER,
    qtfooter VARCHAR2(255),
    qtid NUMBER,
    qtpatron VARCHAR2(255),
    qtposition VARCHAR2(255),
    qtsubject VARCHAR2(255),
    qttel VARCHAR2(255),
    qttempid NUMBER,
    qunumber VARCHAR2(255),
    sendmailflag NUMBER
);
