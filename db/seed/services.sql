-- The settings that point the program at the servers on this machine (stubs/soap/serve.sh,
-- stubs/files/serve.sh): the web services' addresses and switches in lib_parameter, the file
-- server's FTP/HTTP folders and credentials in lib_picparameter and lib_fileurl.
insert into lib_parameter (`key`, value) values ('UnionCatalog', 'http://127.0.0.1:8091/lmsservice/Service.asmx');
insert into lib_parameter (`key`, value) values ('EnableUC', 'TRUE');
insert into lib_parameter (`key`, value) values ('NorvilorDorlavexURI', 'http://127.0.0.1:8092/walaiclm3service/Service.asmx');
insert into lib_parameter (`key`, value) values ('CirMonitorService', 'http://127.0.0.1:8094/NORVILORService/Service.asmx');
insert into lib_parameter (`key`, value) values ('ServiceIndexApp', 'TRUE');
insert into lib_parameter (`key`, value) values ('ServiceIndexAppUrl', 'http://127.0.0.1:8095/IndexApp/Service.asmx');
insert into lib_parameter (`key`, value) values ('ServiceIndexSolr', 'TRUE');
insert into lib_parameter (`key`, value) values ('ServiceIndexSolrUrl', 'http://127.0.0.1:8095/IndexSolr/Service.asmx');
insert into lib_parameter (`key`, value) values ('ServiceIndexZ39', 'TRUE');
insert into lib_parameter (`key`, value) values ('ServiceIndexZ39Url', 'http://127.0.0.1:8095/IndexZ39/Service.asmx');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('2', 'ftp', '127.0.0.1', 'picture', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('3', 'ftp', '127.0.0.1', 'acquisition', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('4', 'http', '127.0.0.1', 'logo', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('5', 'ftp', '127.0.0.1', 'patron', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('6', 'http', '127.0.0.1', 'policy', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('9', 'ftp', '127.0.0.1', 'serial', 'elverix', 'elverix', '');
insert into lib_picparameter (parameterid, picprotocal, serveraddr, folderpath, picusername, picpassword, reportheader) values ('12', 'ftp', '127.0.0.1', 'delivery', 'elverix', 'elverix', '');
insert into lib_fileurl (groupname, url, download) values ('Book', 'ftp://127.0.0.1/Book', 'http://127.0.0.1/Book');
insert into lib_fileurl (groupname, url, download) values ('Review', 'ftp://127.0.0.1/Review', 'http://127.0.0.1/Review');
insert into lib_fileurl (groupname, url, download) values ('Category', 'ftp://127.0.0.1/Category', 'http://127.0.0.1/Category');
insert into lib_fileurl (groupname, url, download) values ('Inventory', 'ftp://127.0.0.1/Inventory', 'http://127.0.0.1/Inventory');
insert into lib_fileurl (groupname, url, download) values ('Medias', 'ftp://127.0.0.1/Medias', 'http://127.0.0.1/Medias');
-- The server-status page FrmServer opens (its url) is a web page, not an upload folder
-- (stubs/files/pages/cgi-bin/monitor.py).
insert into lib_fileurl (groupname, url, download) values ('Monitor', 'http://127.0.0.1/cgi-bin/monitor.py', 'http://127.0.0.1/cgi-bin/monitor.py');
insert into lib_fileurl (groupname, url, download) values ('Acquisition', 'ftp://127.0.0.1/Acquisition', 'http://127.0.0.1/Acquisition');
insert into lib_fileurl (groupname, url, download) values ('Logo', 'ftp://127.0.0.1/Logo', 'http://127.0.0.1/Logo');
insert into lib_fileurl (groupname, url, download) values ('circulation', 'ftp://127.0.0.1/circulation', 'http://127.0.0.1/circulation');
insert into lib_fileurl (groupname, url, download) values ('Member', 'ftp://127.0.0.1/Member', 'http://127.0.0.1/Member');
