CREATE TABLE lib_ptemployee (
    agenciesid NUMBER,
    empenddate VARCHAR2(30),
    empfinnumber VARCHAR2(255),
    empid VARCHAR2(255),
    empstartdate VARCHAR2(30),
    empstatus NUMBER,
    positionid NUMBER,
    userid NUMBER
);
