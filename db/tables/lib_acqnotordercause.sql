CREATE TABLE lib_acqnotordercause (
    causeeng VARCHAR2(255),
    causeid NUMBER,
    causethai VARCHAR2(255),
    pcsdetaileng CLOB,
    pcsdetailthai CLOB
);
