CREATE TABLE lib_templatedefault (
    officerid NUMBER,
    templateid VARCHAR2(50),
    templatetype VARCHAR2(255)
);
