-- The tables workstations keep a copy of (BelsaVik.ManageFile), each at its first version.
insert into lib_tableversion (tablename) values ('lib_parameter');
insert into lib_tableversion (tablename) values ('lib_bibtag');
insert into lib_tableversion (tablename) values ('lib_bibsubfield');
insert into lib_tableversion (tablename) values ('lib_bibindicator');
insert into lib_tableversion (tablename) values ('lib_language');
insert into lib_tableversion (tablename) values ('lib_country');
insert into lib_tableversion (tablename) values ('lib_initemplate');
insert into lib_tableversion (tablename) values ('lib_bibctrlpos');
insert into lib_tableversion (tablename) values ('lib_bibctrlcode');
