CREATE TABLE lib_nddreqprocess (
    remarkstatus NUMBER,
    reqprocess VARCHAR2(255),
    reqprocessid NUMBER
);
