-- budgetid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqrecbudget (
    budgetid INT AUTO_INCREMENT,
    budgetcode VARCHAR2(255),
    budgetname VARCHAR2(255),
    closedate VARCHAR2(30),
    closetime VARCHAR2(30),
    opendate VARCHAR2(30),
    opentime VARCHAR2(30),
    status NUMBER,
    KEY (budgetid)
);
