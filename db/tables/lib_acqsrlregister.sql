-- regid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqsrlregister (
    acqbibid NUMBER,
    acqitemid NUMBER,
    acqmethod VARCHAR2(255),
    fee VARCHAR2(255),
    freqid VARCHAR2(10),
    isfirstregis NUMBER DEFAULT 1,
    lastupdate VARCHAR2(30),
    locationid NUMBER,
    note CLOB,
    numyear NUMBER,
    officerid NUMBER,
    payamount NUMBER,
    paydate VARCHAR2(30),
    paydetail CLOB,
    payfee VARCHAR2(255),
    paytypeid NUMBER,
    regid INT AUTO_INCREMENT,
    startissue VARCHAR2(255),
    startyear NUMBER,
    vdid NUMBER,
    KEY (regid)
);
