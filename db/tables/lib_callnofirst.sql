CREATE TABLE lib_callnofirst (
    callnotypeid NUMBER,
    cnfirstcode VARCHAR2(255),
    cnfirstcolor VARCHAR2(255),
    cnfirstid NUMBER,
    cnfirstnameen VARCHAR2(255),
    cnfirstnameth VARCHAR2(255),
    mycode VARCHAR2(255),
    mycolor VARCHAR2(255),
    mynameen VARCHAR2(255),
    mynameth VARCHAR2(255),
    pcode VARCHAR2(255),
    pcolor VARCHAR2(255)
);
