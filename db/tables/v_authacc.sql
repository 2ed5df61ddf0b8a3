-- v_authacc for the create lists (CreateList): the fields of each authority record under the names of v_bibdirdf
CREATE VIEW v_authacc AS
SELECT authid, acctag tagid, accindc1 indicator1, accindc2 indicator2, acccontent subfield, acclinenum linenumber
FROM lib_authaccessory;
