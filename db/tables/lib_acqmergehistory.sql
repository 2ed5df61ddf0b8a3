CREATE TABLE lib_acqmergehistory (
    createdate VARCHAR2(30),
    createtime VARCHAR2(30),
    id NUMBER,
    sgid NUMBER
);
