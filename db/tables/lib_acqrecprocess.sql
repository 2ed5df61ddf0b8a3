-- processid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqrecprocess (
    activestatus NUMBER,
    orderid NUMBER,
    processid INT AUTO_INCREMENT,
    processname VARCHAR2(255),
    KEY (processid)
);
