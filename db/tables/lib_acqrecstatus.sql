CREATE TABLE lib_acqrecstatus (
    acqrecstatus VARCHAR2(255),
    acqrecstatusid NUMBER
);
