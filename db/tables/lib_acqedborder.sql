CREATE TABLE lib_acqedborder (
    edborapprover NUMBER,
    edbordate VARCHAR2(30),
    edbordocdate VARCHAR2(30),
    edborid NUMBER,
    edbornumber VARCHAR2(255),
    edborprintflag NUMBER,
    edborsendmailflag NUMBER,
    edborstatus NUMBER,
    edbortime VARCHAR2(30),
    officerid NUMBER
);
