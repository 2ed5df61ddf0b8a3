-- How many bibliographic records each authority heading controls.
CREATE OR REPLACE VIEW v_authbibcontrol AS
SELECT authlink AS authid, COUNT(DISTINCT bibid) AS controlcount FROM lib_bibdirdf WHERE authlink IS NOT NULL GROUP BY authlink;
