CREATE TABLE lib_acqrecbudget (
    budgetid NUMBER
);
