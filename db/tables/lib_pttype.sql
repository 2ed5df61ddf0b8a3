CREATE TABLE lib_pttype (
    borlibflag NUMBER,
    ptgid NUMBER,
    pttypeid NUMBER,
    pttypename VARCHAR2(255),
    pttypenameeng VARCHAR2(255),
    pttypenamethai VARCHAR2(255),
    pttypestatus NUMBER,
    selfcirflag NUMBER DEFAULT 0
);
CREATE SEQUENCE lib_pttype_seq;
