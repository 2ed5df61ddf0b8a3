CREATE TABLE lib_ptaction (
    action VARCHAR2(255),
    ptactid NUMBER
);
