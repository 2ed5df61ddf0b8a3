CREATE TABLE lib_acqshowcol (
    listcolumn VARCHAR2(255),
    officerid NUMBER
);
