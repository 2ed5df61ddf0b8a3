CREATE TABLE lib_nddrequesttype (
    costrate NUMBER,
    ddreqtype VARCHAR2(255),
    ddreqtypeid NUMBER,
    maxtotalcost NUMBER,
    statusid NUMBER,
    ddagreement VARCHAR2(255),
    file VARCHAR2(255)
);
