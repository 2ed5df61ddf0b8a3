-- rvfid comes from the database (the program inserts returning it); a new file is active.
CREATE SEQUENCE lib_crlreviewfile_seq;
CREATE TABLE lib_crlreviewfile (
    crlid NUMBER,
    officerid NUMBER,
    rvfdescription CLOB,
    rvfheader VARCHAR2(4000),
    rvfid NUMBER DEFAULT (NEXT VALUE FOR lib_crlreviewfile_seq),
    rvfname VARCHAR2(255),
    rvfprivacy NUMBER,
    rvfstatus NUMBER DEFAULT 1,
    rvfsumrecord NUMBER
);
