-- The authority dashboard's count of incomplete records (authstatus '1') per record type, a view
-- over lib_authmain and lib_authtype (here among the routines, which load after the tables).
CREATE OR REPLACE VIEW lib_authincomplete AS
SELECT t.typeid, COUNT(m.authid) AS countauth, t.typenamethai, t.typenameeng
FROM lib_authtype t JOIN lib_authmain m ON m.typeid = t.typeid AND m.authstatus = '1'
GROUP BY t.typeid, t.typenamethai, t.typenameeng
/
