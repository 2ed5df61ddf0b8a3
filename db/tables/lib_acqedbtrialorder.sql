CREATE TABLE lib_acqedbtrialorder (
    edbtrapprover NUMBER,
    edbtrdocdate VARCHAR2(30),
    edbtrid NUMBER,
    edbtrnoapvreason VARCHAR2(255),
    edbtrnumber VARCHAR2(255),
    edbtrorderdate VARCHAR2(30),
    edbtrordertime VARCHAR2(30),
    edbtrprintflag NUMBER,
    edbtrsendmailflag NUMBER,
    edbtrstatus NUMBER,
    edbtrvendorapvflag NUMBER,
    officerid NUMBER
);
