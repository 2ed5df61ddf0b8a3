CREATE TABLE lib_ptextperson (
    exthostname VARCHAR2(255),
    extpersontypeid NUMBER,
    extpulinetid VARCHAR2(255),
    extstatus NUMBER,
    userid NUMBER
);
