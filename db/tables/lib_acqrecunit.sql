-- unitid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqrecunit (
    budgetid NUMBER,
    parentunit VARCHAR2(255),
    unitid INT AUTO_INCREMENT,
    unitcode VARCHAR2(255),
    unitlock VARCHAR2(255),
    unitname VARCHAR2(255),
    unitstatus NUMBER,
    KEY (unitid)
);
