CREATE TABLE lib_cirinvdtemp (
    cirfintypeid NUMBER,
    cirinvdquery VARCHAR2(255),
    cirinvdtempid NUMBER,
    locationid NUMBER,
    ownerofficer VARCHAR2(255),
    printtype VARCHAR2(255)
);
CREATE SEQUENCE lib_cirinvdtemp_seq;
