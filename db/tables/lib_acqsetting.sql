CREATE TABLE lib_acqsetting (
    b_status1 VARCHAR2(255),
    b_status10 VARCHAR2(255),
    b_status2 VARCHAR2(255),
    b_status3 VARCHAR2(255),
    b_status4 VARCHAR2(255),
    b_status5 VARCHAR2(255),
    b_status6 VARCHAR2(255),
    b_status7 VARCHAR2(255),
    b_status8 VARCHAR2(255),
    b_status9 VARCHAR2(255),
    d_code0 VARCHAR2(255),
    locationid NUMBER
);
