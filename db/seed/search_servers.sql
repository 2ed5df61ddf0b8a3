-- The settings that point the program at the search servers on this machine: the Solr stand-in
-- (stubs/solr/serve.sh) and Zebra, the Z39.50 server (stubs/zebra/serve.sh), with the account
-- that may update it; the Z39.50 client's server, its search fields and the fields it shows.
insert into lib_parameter (`key`, value) values ('solrurl', 'http://127.0.0.1:8983/solr/elverix');
insert into lib_parameter (`key`, value) values ('UseSolr', 'TRUE');
insert into lib_parameter (`key`, value) values ('Z3950Status', 'TRUE');
insert into lib_parameter (`key`, value) values ('Z3950Server', '127.0.0.1');
insert into lib_parameter (`key`, value) values ('Z3950Port', '2100');
insert into lib_parameter (`key`, value) values ('Z3950DB', 'elverix');
insert into lib_parameter (`key`, value) values ('Z3950User', 'elverix');
insert into lib_parameter (`key`, value) values ('Z3950Pwd', 'elverix');
insert into lib_zserver (serverid, servername, ipaddress, port, dbname, opacflag, elementset, recordsyntax, querycharset, displaycharset, timeout, characterscheme)
    values (1, 'ElveRix (Zebra)', '127.0.0.1', '2100', 'elverix', '1', 'F', 'USMARC', 'Unicode (utf-8)', 'Unicode (utf-8)', '30', 'Unicode (utf-8)');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (1, 'Title', '4', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (2, 'Author', '1003', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (3, 'Subject', '21', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (4, 'ISBN', '7', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (5, 'ISSN', '8', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (6, 'Publisher', '1018', '1');
insert into lib_zmarcattrib (attribid, attribname, defaultuse, status) values (7, 'Keyword', '1016', '1');
-- The fields the Z39.50 client shows a found record by, for each search field.
insert into lib_zmarcfield (attribid, marcfield, subfield) values (1, '245', 'ab');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (2, '100', 'a');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (2, '110', 'a');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (2, '700', 'a');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (3, '650', 'axyz');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (4, '020', 'a');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (5, '022', 'a');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (6, '260', 'b');
insert into lib_zmarcfield (attribid, marcfield, subfield) values (7, '245', 'ab');
