CREATE TABLE lib_acqcashrequistion (
    approver VARCHAR2(255),
    createofficer VARCHAR2(255),
    crtcreatedate VARCHAR2(30),
    crtcreatetime VARCHAR2(30),
    crtfee VARCHAR2(255),
    crtid VARCHAR2(50),
    crtno VARCHAR2(255),
    crtreason VARCHAR2(255),
    crtstatus NUMBER,
    crtsubmitdate VARCHAR2(30),
    printflag NUMBER,
    recoverflag NUMBER DEFAULT 0,
    responsible VARCHAR2(255),
    sendmailflag NUMBER,
    totalrequist NUMBER,
    transferflag NUMBER DEFAULT 0,
    upid NUMBER
);
