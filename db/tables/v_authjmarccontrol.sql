-- How many serial analytic records each authority heading controls.
CREATE OR REPLACE VIEW v_authjmarccontrol AS
SELECT authlink AS authid, COUNT(DISTINCT jmarcid) AS controlcount FROM lib_srljtaglist WHERE authlink IS NOT NULL GROUP BY authlink;
