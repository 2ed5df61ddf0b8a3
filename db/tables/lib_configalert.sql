CREATE TABLE lib_configalert (
    alerteng VARCHAR2(255),
    alertid NUMBER,
    alertthai VARCHAR2(255)
);
