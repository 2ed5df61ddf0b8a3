CREATE TABLE lib_acqrecunit (
    budgetid NUMBER,
    parentunit VARCHAR2(255),
    unitid NUMBER
);
