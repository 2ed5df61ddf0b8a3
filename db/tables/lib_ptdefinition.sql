CREATE TABLE lib_ptdefinition (
    finestatus NUMBER,
    gracestatus NUMBER,
    holdday VARCHAR2(255),
    insurestatus NUMBER,
    locationid NUMBER,
    maxbibhold NUMBER,
    maxfineblock NUMBER,
    maxrfineblock NUMBER,
    pttypeid NUMBER,
    requestday VARCHAR2(255)
);
