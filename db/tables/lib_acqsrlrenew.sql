CREATE TABLE lib_acqsrlrenew (
    note CLOB,
    regid NUMBER
);
