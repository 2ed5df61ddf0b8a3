CREATE TABLE lib_cirinvdtemplate (
    cirfintype VARCHAR2(255),
    cirfintypeid NUMBER,
    cirinvdquery VARCHAR2(4000),
    cirinvdtempid NUMBER,
    locationid NUMBER,
    ownerofficer VARCHAR2(255),
    padding VARCHAR2(255),
    papersize VARCHAR2(255),
    printtype VARCHAR2(255),
    setdefault NUMBER DEFAULT 0
);
-- The receipt editor's copy of a template (011 FrmInvoice.addtemplate) inserts it, numbered by
-- lib_cirinvdtemp_seq, under the name lib_cirinvdtemp: the same templates the list and editor read.
CREATE SEQUENCE lib_cirinvdtemp_seq;
CREATE VIEW lib_cirinvdtemp AS
    SELECT cirinvdtempid, cirinvdquery, ownerofficer, locationid, cirfintypeid, printtype, papersize, padding FROM lib_cirinvdtemplate;
