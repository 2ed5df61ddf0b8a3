CREATE TABLE lib_acqsendquo (
    qtflag NUMBER,
    qtid NUMBER,
    senddate VARCHAR2(30),
    sendtime VARCHAR2(30),
    vdid NUMBER
);
