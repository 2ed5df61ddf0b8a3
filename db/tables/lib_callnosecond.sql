CREATE TABLE lib_callnosecond (
    cnfirstid NUMBER,
    cnseccode VARCHAR2(255),
    cnseccolor VARCHAR2(255),
    cnsecid NUMBER,
    cnsecnameen VARCHAR2(255),
    cnsecnameth VARCHAR2(255)
);
