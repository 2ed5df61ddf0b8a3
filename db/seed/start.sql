-- The rows the program's start needs (README, Database): one location with one service zone, the
-- officer admin (password elverix; lib_ptofficer.password is MD5.GetHast of it) in a group that holds
-- every role the modules check, the modules of the menu bar, and the settings the start reads.
-- Nothing here passes a check: maxclient is a number, maexpiredate lies in the past, no upd_version.
insert into lib_location (locationid, locationinitial, locationnamethai, locationnameeng, locationstatus) values (1, 'CL', 'ห้องสมุดกลาง', 'Central Library', 1);
insert into lib_vtczone (vtczoneid, vtczonename, vtczonedescription, vtccheckdel, locationid, vtczonestatus) values (1, 'เคาน์เตอร์บริการ', 'Service counter', 1, 1, 1);
insert into lib_prefix (prefixid, prefixnamethai, prefixnameeng, prefixabbnamethai, prefixabbnameeng, prefixstatus) values (1, 'นาย', 'Mister', 'นาย', 'Mr.', 1);
insert into lib_ptmember (memberid, prefixid, fnamethai, lnamethai, fnameeng, lnameeng) values (1, 1, 'ผู้ดูแล', 'ระบบ', 'System', 'Administrator');
insert into lib_ptofficergroup (offgrpid, offgrpname, offgrpdescript, offgrpstatus) values (1, 'Administrator', 'All rights', '1');
insert into lib_ptofficer (officerid, username, password, lockflag, offgrpid, officerstatus, memberid) values (1, 'admin', 'fe845f7724e5a18af20167a199041784', 0, 1, '1', 1);
insert into lib_ptofficerrole (roleid, roleinitial) values (1, 'ACQADDSUGGESTFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (2, 'ACQADMINFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (3, 'ACQBOOKFAIR');
insert into lib_ptofficerrole (roleid, roleinitial) values (4, 'ACQCASHFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (5, 'ACQCLAIMFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (6, 'ACQCOMPLIMENTFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (7, 'ACQCONFIGBUDGETFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (8, 'ACQEDBFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (9, 'ACQEXAMINEFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (10, 'ACQORDERFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (11, 'ACQQUOTATIONFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (12, 'ACQSELECTFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (13, 'ACQSELECTWEBFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (14, 'ACQSERIAL');
insert into lib_ptofficerrole (roleid, roleinitial) values (15, 'ACQSTATISTIC');
insert into lib_ptofficerrole (roleid, roleinitial) values (16, 'ACQSUGGESTWEBFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (17, 'ACQTRANSACTIONFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (18, 'ACQVENDORFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (19, 'ADDHOLPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (20, 'ADDPATRONPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (21, 'AUTHADMINFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (22, 'AUTHAUTOGENREC');
insert into lib_ptofficerrole (roleid, roleinitial) values (23, 'BORPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (24, 'CANCELPAYPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (25, 'CHGDUEDATEPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (26, 'CIPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (27, 'CIRBOOKDROPPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (28, 'CIRFLAGINTRANSIT');
insert into lib_ptofficerrole (roleid, roleinitial) values (29, 'CIRPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (30, 'CIRRDPPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (31, 'CONNECTZPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (32, 'CONTEXPIREPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (33, 'CREATEBIBPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (34, 'CRLADMIN');
insert into lib_ptofficerrole (roleid, roleinitial) values (35, 'CRLCREATLISTPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (36, 'CRLGLOBALUPDATEPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (37, 'CRLGLOBALVIEWPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (38, 'CRLREVIEWFILEPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (39, 'CRLROLLBACKPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (40, 'CRLROLLBACKVIEWPRIV');
insert into lib_ptofficerrole (roleid, roleinitial) values (41, 'DELPATRONPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (42, 'EDITBIBPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (43, 'EDITITEMPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (44, 'EXCEPTFINEPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (45, 'HOLPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (46, 'IMPPATRONPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (47, 'INVADMIN');
insert into lib_ptofficerrole (roleid, roleinitial) values (48, 'LOCKPIREPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (49, 'LOSTITEMPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (50, 'MODIFYHOLDPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (51, 'MODIFYPATRONPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (52, 'OFFICERPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (53, 'OPERATECATPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (54, 'OPERATECIRPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (55, 'OTHERPAYPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (56, 'PATRONPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (57, 'PAYPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (58, 'POLICYPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (59, 'PRINTLABELPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (60, 'REDUCEFINEPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (61, 'RETURNPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (62, 'SRLACTBFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (63, 'SRLACTCLAIMFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (64, 'SRLALLMARCHOLDFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (65, 'SRLDELMARCHFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (66, 'SRLJINDEXFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (67, 'SRLPRIVFLAG');
insert into lib_ptofficerrole (roleid, roleinitial) values (68, 'WORKSHEETPRIVFLAG');
insert into lib_ptofficeraccess (offgrpid, roleid) select 1, roleid from lib_ptofficerrole;
-- The menu bar's modules (menuorder > 0) and the parts switched on without a menu of their own.
-- Paths with '/': Mono names an assembly loaded from a path with backslashes by that whole path, and
-- the shortcuts find a module's form by its program's file name.
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (1, 'Circulation', '/Circulation/Circulation.exe', 1, 1);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (2, 'Cataloging', '/Cataloging/Cataloging.exe', 1, 2);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (3, 'Acquisition', '/Acquisition/Acquisition.exe', 1, 3);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (4, 'Serial Control', '/SerialControl/SerialControl.exe', 1, 4);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (5, 'Authority', '/Authority/Authority.exe', 1, 5);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (6, 'Patron', '/Patron/Patron.exe', 1, 6);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (25, 'Receive Books', '/CreateList/CreateList.exe', 1, 7);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (26, 'Prepare to Send', '/CreateList/CreateList.exe', 1, 8);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (7, 'Policy Management', '/PolicyManagement/PolicyManagement.exe', 1, 9);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (8, 'Administrative Tool', '/AdministrativeTool/AdministrativeTool.exe', 1, 10);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (11, 'Card Template', null, 1, 0);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (27, 'Self Check', null, 1, 0);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (29, 'Resource Delivery', null, 1, 0);
insert into lib_parameter (`key`, value) values ('maxclient', '10');
insert into lib_parameter (`key`, value) values ('subfieldcode', '$');
insert into lib_progpart (partname, partvalue) values ('maexpiredate', '25670930');
-- The sequences of the tables above start past the ids taken here.
select lib_ptofficer_seq.nextval from dual;
select lib_prefix_seq.nextval from dual;
-- The module each role belongs to (lib_systemcontrol.sysid), as PolicyManagement's officer
-- groups list them; a role without a name shows its initial.
update lib_ptofficerrole set priority = roleid, sysid = case
    when roleinitial like 'ACQ%' then 3
    when roleinitial like 'SRL%' then 4
    when roleinitial like 'AUTH%' then 5
    when roleinitial in ('ADDPATRONPRIVFLAG', 'DELPATRONPRIVFLAG', 'IMPPATRONPRIVFLAG', 'MODIFYPATRONPRIVFLAG', 'PATRONPRIVFLAG', 'CONTEXPIREPRIVFLAG', 'LOCKPIREPRIVFLAG') then 6
    when roleinitial in ('CREATEBIBPRIVFLAG', 'EDITBIBPRIVFLAG', 'EDITITEMPRIVFLAG', 'OPERATECATPRIVFLAG', 'CONNECTZPRIVFLAG', 'PRINTLABELPRIVFLAG', 'WORKSHEETPRIVFLAG', 'ADDHOLPRIVFLAG', 'HOLPRIVFLAG', 'MODIFYHOLDPRIVFLAG') then 2
    when roleinitial like 'CRL%' then 25
    when roleinitial in ('OFFICERPRIVFLAG', 'POLICYPRIVFLAG', 'INVADMIN') then 7
    else 1 end;
