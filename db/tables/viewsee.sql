-- See references: each heading not used (notuseid) and the heading used instead (authid).
CREATE OR REPLACE VIEW viewsee AS
SELECT seeid AS authid, authid AS notuseid, authviewcatalog, authviewopac FROM lib_authmain WHERE seeid IS NOT NULL;
