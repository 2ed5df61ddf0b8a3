CREATE TABLE lib_acqrecunit (
    budgetid NUMBER,
    parentunit VARCHAR2(255),
    unitid NUMBER,
    unitcode VARCHAR2(255),
    unitlock VARCHAR2(255),
    unitname VARCHAR2(255),
    unitstatus NUMBER
);
