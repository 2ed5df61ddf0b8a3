CREATE TABLE lib_itemstatus (
    bookshelfflag VARCHAR2(255),
    cirflag VARCHAR2(255),
    inventflag VARCHAR2(255),
    itemstatusdesc VARCHAR2(255),
    itemstatusid NUMBER,
    itemstatusname VARCHAR2(255),
    suppressflag VARCHAR2(255)
);
