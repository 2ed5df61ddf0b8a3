CREATE TABLE lib_acqclaimdoc (
    claimcreatedate VARCHAR2(30),
    claimcreatetime VARCHAR2(30),
    claimid NUMBER,
    claimstatus NUMBER,
    createofficer VARCHAR2(255),
    note CLOB,
    orderid NUMBER,
    printflag NUMBER,
    sendmailflag NUMBER,
    vdid NUMBER
);
