-- v_newacq for the create lists (CreateList): acquisition transactions, the order-level list's records
CREATE VIEW v_newacq AS
SELECT acqtransacid, acqitemid, transacdate, actualcost, forecastcost, officerid FROM lib_acqrectransac;
