CREATE TABLE lib_ciredit (
    cirid NUMBER,
    dateafter VARCHAR2(30),
    datebefore VARCHAR2(30),
    editdate VARCHAR2(30),
    edittime VARCHAR2(30),
    note CLOB,
    officerid NUMBER,
    timeafter VARCHAR2(30),
    timebefore VARCHAR2(30)
);
