-- Serial analytic records linked to an authority heading.
CREATE OR REPLACE VIEW view_linkjn AS
SELECT jmarcid, authlink AS authid FROM lib_srljtaglist WHERE authlink IS NOT NULL;
