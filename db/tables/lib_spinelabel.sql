CREATE TABLE lib_spinelabel (
    barkey VARCHAR2(255),
    barno VARCHAR2(255),
    callnotype VARCHAR2(255),
    color VARCHAR2(255)
);
