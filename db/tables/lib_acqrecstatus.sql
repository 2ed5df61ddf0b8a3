CREATE TABLE lib_acqrecstatus (
    acqrecstatus NUMBER,
    acqrecstatusid NUMBER
);
