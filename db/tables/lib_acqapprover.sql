CREATE TABLE lib_acqapprover (
    budgetid NUMBER,
    userid NUMBER
);
