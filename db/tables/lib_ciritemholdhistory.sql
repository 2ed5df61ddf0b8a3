CREATE TABLE lib_ciritemholdhistory (
    hisdate VARCHAR2(30),
    histime VARCHAR2(30),
    holdactid NUMBER,
    holdid NUMBER,
    officerid NUMBER,
    note CLOB
);
