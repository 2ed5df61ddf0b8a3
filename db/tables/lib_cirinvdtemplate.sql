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
    setdefault NUMBER
);
