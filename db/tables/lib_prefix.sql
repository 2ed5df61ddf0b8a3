CREATE TABLE lib_prefix (
    prefixabbnameeng VARCHAR2(255),
    prefixabbnamethai VARCHAR2(255),
    prefixid NUMBER,
    prefixnameeng VARCHAR2(255),
    prefixnamethai VARCHAR2(255),
    prefixstatus NUMBER
);
CREATE SEQUENCE lib_prefix_seq;
