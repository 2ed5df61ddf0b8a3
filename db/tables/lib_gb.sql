-- A global-update batch: gbid comes from the database (inserted returning it), dated with the
-- Buddhist-era date and time, not rolled back (gbrollbackst 0) until FrmRollback marks it.
CREATE SEQUENCE lib_gb_seq;
CREATE TABLE lib_gb (
    gbaction VARCHAR2(255),
    gbdate VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    gbfield VARCHAR2(255),
    gbid NUMBER DEFAULT (NEXT VALUE FOR lib_gb_seq),
    gbmark VARCHAR2(255),
    gbrollbackst NUMBER DEFAULT 0,
    gbsql CLOB,
    gbtime VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s')),
    officerid NUMBER,
    typeid SMALLINT
);
