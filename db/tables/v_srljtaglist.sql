-- v_srljtaglist for the create lists (CreateList): the fields of each journal index record
CREATE VIEW v_srljtaglist AS
SELECT jmarcid, tagid, indicator1, indicator2, subfield, linenumber FROM lib_srljtaglist;
