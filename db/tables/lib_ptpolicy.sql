CREATE TABLE lib_ptpolicy (
    cirperiod VARCHAR2(255),
    cirperiodtype VARCHAR2(255),
    daybeforduedate VARCHAR2(30),
    defaultduedate VARCHAR2(30),
    fine NUMBER,
    grace VARCHAR2(255),
    itemclassid NUMBER,
    locationid NUMBER,
    maxdayblock NUMBER,
    maxfine NUMBER,
    maxfinegrace NUMBER,
    maxhold NUMBER,
    maxoccup NUMBER,
    maxrenewalborrowing NUMBER,
    maxrepeatitemhold NUMBER,
    pttypeid NUMBER,
    renewdaybeforedue VARCHAR2(255)
);
