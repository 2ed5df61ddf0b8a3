CREATE TABLE lib_cirinvoice (
    clientid NUMBER,
    invoiceid VARCHAR2(50)
);
