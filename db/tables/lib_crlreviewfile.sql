CREATE TABLE lib_crlreviewfile (
    crlid NUMBER,
    officerid NUMBER,
    rvfdescription CLOB,
    rvfheader VARCHAR2(255),
    rvfid NUMBER,
    rvfname VARCHAR2(255),
    rvfprivacy NUMBER,
    rvfstatus NUMBER,
    rvfsumrecord NUMBER
);
