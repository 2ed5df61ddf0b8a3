-- v_bibdirdf for the create lists (CreateList): the variable fields of each bib record, one row per field
CREATE VIEW v_bibdirdf AS
SELECT bibid, tagid, indicator1, indicator2, subfield, linenumber FROM lib_bibdirdf;
