CREATE TABLE lib_itemclassgrp (
    grpid NUMBER,
    grpname VARCHAR2(255),
    maxcirnum NUMBER
);
CREATE SEQUENCE lib_itemclassgrp_seq;
