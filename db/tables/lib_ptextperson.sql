CREATE TABLE lib_ptextperson (
    exthostname VARCHAR2(255),
    extpersontypeid NUMBER,
    extpulinetid NUMBER,
    extstatus NUMBER,
    userid NUMBER
);
