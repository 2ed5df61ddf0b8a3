-- GETFININVOICECODE(code OUT): the next invoice code, the Buddhist year's last two digits and a
-- six-digit number counting that year's invoices in lib_ptfininvoice (CirPTFinInvoice.GenInvoice).
CREATE OR REPLACE PROCEDURE getfininvoicecode(invoicecode OUT VARCHAR2) AS
  yy VARCHAR2(2) := SUBSTR(YEAR(SYSDATE) + 543, 3, 2);
  n NUMBER;
BEGIN
  SELECT NVL(MAX(TO_NUMBER(SUBSTR(fininvoicecode, 3))), 0) + 1 INTO n
  FROM lib_ptfininvoice WHERE fininvoicecode LIKE yy || '%';
  invoicecode := yy || LPAD(n, 6, '0');
END;
/
