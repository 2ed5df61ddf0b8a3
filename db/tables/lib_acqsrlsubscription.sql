-- scrpid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqsrlsubscription (
    dateentered VARCHAR2(30),
    enddate VARCHAR2(30),
    invoiceno VARCHAR2(255),
    isfirstregis NUMBER,
    locationid NUMBER,
    memberflag NUMBER,
    memberno VARCHAR2(255),
    officerid NUMBER,
    regid NUMBER,
    scrpid INT AUTO_INCREMENT,
    vdid NUMBER,
    KEY (scrpid)
);
