CREATE TABLE lib_ptemployee (
    agenciesid NUMBER,
    empenddate VARCHAR2(30),
    empfinnumber NUMBER,
    empid NUMBER,
    empstartdate VARCHAR2(30),
    empstatus NUMBER,
    positionid NUMBER,
    userid NUMBER
);
