-- Bibliographic records linked to an authority heading (lib_bibdirdf.authlink).
CREATE OR REPLACE VIEW view_linkbib AS
SELECT d.bibid, i.title AS bibtitle, d.authlink AS authid FROM lib_bibdirdf d LEFT JOIN lib_bibinfo i ON i.bibid = d.bibid WHERE d.authlink IS NOT NULL;
