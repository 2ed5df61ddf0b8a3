CREATE TABLE lib_ptfininvoice (
    ficurrentamount NUMBER,
    fidate VARCHAR2(30),
    fiinvoiceref VARCHAR2(255),
    fiinvoiceshowcode VARCHAR2(255),
    fininvoicecode VARCHAR2(255),
    fitime VARCHAR2(30),
    fttypeid NUMBER,
    locationid NUMBER,
    officerid NUMBER
);
