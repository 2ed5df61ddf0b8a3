CREATE TABLE lib_acqedbrenewal (
    edbrnapprover NUMBER,
    edbrndate VARCHAR2(30),
    edbrndocdate VARCHAR2(30),
    edbrnid NUMBER,
    edbrnnumber VARCHAR2(255),
    edbrnprintflag NUMBER,
    edbrnsendmailflag NUMBER,
    edbrnstatus NUMBER,
    edbrntime VARCHAR2(30),
    edbrnvendorflag NUMBER,
    officerid NUMBER
);
