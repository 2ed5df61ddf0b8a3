CREATE TABLE lib_acqcheckrepeat (
    bibid VARCHAR2(50)
);
