-- Articles (serial analytics) linked to an authority heading (lib_srljtaglist.authlink).
CREATE OR REPLACE VIEW view_linkarticle AS
SELECT t.jmarcid, f.title AS articletitle, t.authlink AS authid FROM lib_srljtaglist t LEFT JOIN lib_srljfilter f ON f.jmarcid = t.jmarcid WHERE t.authlink IS NOT NULL;
