-- Acquisition's repeat check by title (ACQ_RECORD.REPEAT_NAME): each catalogue record's title with
-- all but Thai and Latin letters and digits taken out, in lower case, as the code makes the title
-- it looks for (a view over lib_bibinfo, here among the routines, which load after the tables).
CREATE OR REPLACE VIEW lib_acqcheckrepeat AS
SELECT bibid, REGEXP_REPLACE(LOWER(title), '[^ก-๿A-Za-z0-9]', '') AS titlea FROM lib_bibinfo
/
