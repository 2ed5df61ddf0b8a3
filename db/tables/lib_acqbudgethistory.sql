CREATE TABLE lib_acqbudgethistory (
    actdate VARCHAR2(30),
    acttime VARCHAR2(30),
    bdgactid NUMBER,
    budgetid NUMBER,
    officerid NUMBER
);
