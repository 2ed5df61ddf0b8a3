CREATE TABLE lib_acqrecbudget (
    budgetid NUMBER,
    budgetcode VARCHAR2(255),
    budgetname VARCHAR2(255),
    closedate VARCHAR2(30),
    closetime VARCHAR2(30),
    opendate VARCHAR2(30),
    opentime VARCHAR2(30),
    status NUMBER
);
