CREATE TABLE lib_crlreviewfilerec (
    rvfid NUMBER,
    rvfrecdata CLOB
);
