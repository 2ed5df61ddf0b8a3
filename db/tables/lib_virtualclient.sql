CREATE TABLE lib_virtualclient (
    clientid NUMBER,
    createofficer VARCHAR2(255),
    vtcid NUMBER,
    vtcstatus NUMBER,
    vtctypeid NUMBER,
    vtczoneid NUMBER
);
