-- Acquisition (001): the settings its menu reads, the steps an acquisition passes through, its
-- kinds, priorities and reasons, one budget year with one unit (both the classic budget and the
-- worklist's budget), vendors, an examination team, media and e-database types, and the document
-- templates each letter and form reads (docabb-TH/-EN, doctype 1 printed and 2 e-mailed).
insert into lib_parameter (`key`, value) values ('UseBookFair', 'TRUE');
insert into lib_parameter (`key`, value) values ('UseAcqSerial', 'TRUE');
insert into lib_parameter (`key`, value) values ('UseEDatabase', 'TRUE');
insert into lib_parameter (`key`, value) values ('UseFastAcq', 'FALSE');
insert into lib_parameter (`key`, value) values ('AcqStatusProcess', 'True');
insert into lib_parameter (`key`, value) values ('AcqSendMail', '127.0.0.1;25;;acquisition@library.local');
insert into lib_parameter (`key`, value) values ('EDBOpacUrl', 'http://127.0.0.1/opac');

-- Steps (lib_acqitem.processid, lib_acqsuggestion.sgstatus; e-databases 200-225).
insert into lib_acqprocessstatus (pcsid, pcsdetailthai, pcsdetaileng, sendmailflag) values
 (0, 'เสนอแนะใหม่', 'New suggestion', 0),
 (1, 'รอพิจารณา', 'Waiting for consideration', 0),
 (2, 'รอคัดเลือก', 'Waiting for selection', 1),
 (4, 'รอขอใบเสนอราคา', 'Waiting for a quotation', 1),
 (7, 'รอจัดซื้อด้วยเงินสด', 'Waiting for a cash purchase', 1),
 (9, 'ยกเลิก (แทนที่ด้วยรายการใหม่)', 'Cancelled (replaced)', 0),
 (99, 'ไม่จัดหา', 'Not acquired', 1),
 (100, 'รอขออภินันทนาการ', 'Waiting for a gift request', 1),
 (300, 'รอตรวจสอบงบประมาณ', 'Waiting for a budget check', 0),
 (301, 'รอจัดทำหนังสือขออนุมัติ', 'Waiting for an approval document', 0),
 (302, 'รออนุมัติ', 'Waiting for approval', 0),
 (303, 'ไม่อนุมัติ', 'Not approved', 1),
 (304, 'อนุมัติแล้ว รอออกใบสั่งซื้อ', 'Approved, waiting for an order', 0),
 (305, 'ออกใบสั่งซื้อแล้ว', 'Order made', 0),
 (331, 'สั่งซื้อในงานสัปดาห์หนังสือ', 'Ordered at the book fair', 0),
 (332, 'ชำระเงินในงานสัปดาห์หนังสือ', 'Paid at the book fair', 0),
 (401, 'ส่งขอใบเสนอราคาแล้ว', 'Quotation requested', 0),
 (404, 'ได้รับใบเสนอราคาแล้ว', 'Quotation received', 0),
 (406, 'คัดเลือกผู้เสนอราคาแล้ว', 'Quotation chosen', 0),
 (501, 'ขออภินันทนาการแล้ว', 'Gift requested', 0),
 (503, 'ได้รับอภินันทนาการแล้ว', 'Gift received', 1),
 (504, 'ได้รับอภินันทนาการไม่ครบ', 'Gift partly received', 0),
 (505, 'ส่งหนังสือขอบคุณแล้ว', 'Thanked', 0),
 (506, 'ไม่ได้รับอภินันทนาการ', 'Gift not received', 0),
 (601, 'สั่งซื้อแล้ว รอตรวจรับ', 'Ordered, waiting for receipt', 1),
 (602, 'ตรวจรับแล้ว', 'Received', 1),
 (603, 'ตรวจรับแล้ว (เงินสด)', 'Received (cash)', 1),
 (604, 'ส่งคืนผู้ขาย', 'Returned to the vendor', 0),
 (702, 'ซื้อด้วยเงินสดแล้ว', 'Bought with cash', 0),
 (703, 'ซื้อด้วยเงินยืมทดรองจ่ายแล้ว', 'Bought with a cash advance', 0),
 (704, 'เบิกเงินสดแล้ว', 'Cash requested', 0),
 (705, 'ยืมเงินทดรองจ่ายแล้ว', 'Cash advance made', 0),
 (801, 'ทวงถามผู้ขายแล้ว', 'Claimed from the vendor', 0),
 (900, 'รายการจัดหา', 'Acquisition record', 0),
 (901, 'รอจัดการ', 'Waiting to be handled', 0),
 (902, 'จัดการแล้ว', 'Handled', 0),
 (903, 'ส่งต่อ', 'Passed on', 0),
 (904, 'ยกเลิก', 'Cancelled', 0),
 (905, 'เสร็จสิ้น', 'Done', 0);
insert into lib_acqprocessstatus (pcsid, pcsdetailthai, pcsdetaileng, sendmailflag) values
 (200, 'เสนอแนะฐานข้อมูล', 'Database suggested', 0),
 (201, 'รออนุมัติทดลองใช้', 'Waiting for trial approval', 0),
 (202, 'อนุมัติทดลองใช้', 'Trial approved', 0),
 (203, 'ไม่อนุมัติทดลองใช้', 'Trial not approved', 0),
 (204, 'ขอทดลองใช้จากผู้ขายแล้ว', 'Trial requested from the vendor', 0),
 (211, 'รออนุมัติสั่งซื้อ', 'Waiting for order approval', 0),
 (212, 'อนุมัติสั่งซื้อ', 'Order approved', 0),
 (213, 'ไม่อนุมัติสั่งซื้อ', 'Order not approved', 0),
 (214, 'สั่งซื้อแล้ว รอตรวจรับ', 'Ordered, waiting for receipt', 0),
 (215, 'ตรวจรับแล้ว ใช้งาน', 'Received, in use', 0),
 (220, 'รออนุมัติต่ออายุ', 'Waiting for renewal approval', 0),
 (221, 'อนุมัติต่ออายุ', 'Renewal approved', 0),
 (222, 'ไม่อนุมัติต่ออายุ', 'Renewal not approved', 0),
 (223, 'แจ้งผู้ขายแล้ว', 'Vendor told', 0),
 (224, 'สั่งซื้อต่ออายุแล้ว', 'Renewal ordered', 0),
 (225, 'ต่ออายุแล้ว ใช้งาน', 'Renewed, in use', 0);

insert into lib_acqtype (acqtypeid, acqtypedesc, acqtypeeng) values (1, 'ขออภินันทนาการ', 'Gift'), (2, 'ขอใบเสนอราคา', 'Quotation'), (3, 'จัดซื้อด้วยเงินสด', 'Cash purchase'), (4, 'สั่งซื้อ', 'Purchase order');
insert into lib_acqprio (prioid, prioname, prionameeng, weight, priodescript) values (1, 'ด่วนมาก', 'Most urgent', 3, 'ต้องการใช้ทันที'), (2, 'ด่วน', 'Urgent', 2, 'ต้องการใช้ภายในภาคการศึกษานี้'), (3, 'ปกติ', 'Normal', 1, 'ไม่เร่งด่วน');
insert into lib_acqnotordercause (causeid, causethai, causeeng) values (1, 'มีในห้องสมุดแล้ว', 'Already held'), (2, 'เกินงบประมาณ', 'Over budget'), (3, 'ไม่ตรงกับนโยบายการจัดหา', 'Outside the acquisition policy'), (4, 'หาซื้อไม่ได้', 'Out of print');
insert into lib_acqmediatype (typeid, typename, typenameeng, useflag) values (0, 'หนังสือ', 'Book', 1), (1, 'ซีดี-รอม', 'CD-ROM', 1), (2, 'ดีวีดี', 'DVD', 1), (3, 'แผนที่', 'Map', 1);
insert into lib_acqcurrency (id, code, rate, lastupdate) values (1, 'THB', 1, '25691201'), (2, 'USD', 35, '25691201');
insert into lib_acqcreatetype (crtypeid, crtypepdesc) values (1, 'เพิ่ม'), (2, 'แก้ไข'), (3, 'ลบ');

-- Vendors: 0 is "not stated" (left out of the vendor lists); a vendor that is also a bookshop, a
-- publisher, a donor and an e-database agency.
insert into lib_acqvendor (vdid, vdcode, vdnameth, vdnameeng, vdaddrth, vdprovince, vdcountry, vdpostcode, vdtel, vdfax, vdmail, vdwebsite, vdcontectperson, vdcurrency, vdregdate, vendorflag, publisherflag, bookshopflag, donerflag, edbflag, vdblacklistflag, status) values
 (0, 'V0000', 'ไม่ระบุ', 'Not stated', '', '10', 'ไทย', '', '', '', '', '', '', 'THB', '25690101', 0, 1, 0, 1, 0, 0, 1),
 (1, 'V0001', 'บริษัท ศูนย์หนังสือ จำกัด', 'Book Centre Co., Ltd.', '254 ถนนพญาไท แขวงวังใหม่ เขตปทุมวัน', '10', 'ไทย', '10330', '02-218-9888', '02-218-9889', 'sales@bookcentre.local', 'http://bookcentre.local', 'คุณสมชาย ใจดี', 'THB', '25690101', 1, 0, 1, 0, 0, 0, 1),
 (2, 'V0002', 'สำนักพิมพ์มหาวิทยาลัย', 'University Press', '1 ถนนพญาไท เขตปทุมวัน', '10', 'ไทย', '10330', '02-218-3555', '', 'press@university.local', '', 'คุณสมหญิง รักอ่าน', 'THB', '25690101', 0, 1, 0, 0, 0, 0, 1),
 (3, 'V0003', 'มูลนิธิส่งเสริมการอ่าน', 'Reading Foundation', '99 ถนนราชดำเนิน เขตพระนคร', '10', 'ไทย', '10200', '02-222-0000', '', 'info@reading.local', '', 'คุณวิชัย ให้ทาน', 'THB', '25690101', 0, 0, 0, 1, 0, 0, 1),
 (4, 'V0004', 'บริษัท ฐานข้อมูลวิชาการ จำกัด', 'Academic Databases Co., Ltd.', '88 ถนนสีลม เขตบางรัก', '10', 'ไทย', '10500', '02-233-1111', '', 'edb@academicdb.local', 'http://academicdb.local', 'คุณปรีชา ข้อมูล', 'THB', '25690101', 1, 0, 0, 0, 1, 0, 1);

-- The classic budget (suggestions to orders): fiscal year 2570 open (its orders may be charged
-- until lastusedate), its units with their approver: the central library, which may not transfer
-- or lend its budget, and two faculties that may.
insert into lib_acqbudget (budgetid, year, code, status, amount, balance, startdate, enddate, lastupdate, lastusedate, lasttransacdate) values (1, '2570', 'BG2570', 1, 550000, 550000, '25691001', '25700930', '25691001', '25700930', '25700930');
insert into lib_acqunit (unitid, unitcode, unitnamethai, unitnameeng, parentunit, unitlevel) values (1, 'LIB', 'ห้องสมุดกลาง', 'Central Library', 0, 1), (2, 'SCI', 'คณะวิทยาศาสตร์', 'Faculty of Science', 1, 2), (3, 'ART', 'คณะอักษรศาสตร์', 'Faculty of Arts', 1, 2);
insert into lib_acqunitpolicy (upid, budgetid, unitid, amount, balance, balancetemp, officerid, userid, status, parentup, rootparent, lendflag, transferflag) values
 (1, 1, 1, 400000, 400000, 400000, 1, 1, 1, 0, 1, 0, 0),
 (2, 1, 2, 100000, 100000, 100000, 1, 1, 1, 1, 1, 1, 1),
 (3, 1, 3, 50000, 50000, 50000, 1, 1, 1, 1, 1, 1, 1);
insert into lib_acqapprover (budgetid, userid) values (1, 1);
insert into lib_acqbudgetsource (bgsourceid, bgsourcename, bgsourcenameeng, useflag) values (1, 'งบประมาณแผ่นดิน', 'Government budget', '1'), (2, 'เงินรายได้', 'Own income', '1');
insert into lib_acqbudgetsourcelink (bgsourceid, upid) values (1, 1), (2, 2), (1, 3);
-- Each unit's money as set from its source (type 1), so its ledger starts from its balance.
insert into lib_acqtransaction (acqtstid, unitid, upid, budgetid, bgsourceid, acqtstdate, acqtsttime, balancestart, realamount, realbalance, tempamount, tempbalance, tstypeid, note) values
 (1, 1, 1, 1, 1, '25691001', '080000', 0, 400000, 400000, 400000, 400000, 1, 'ตั้งงบประมาณ(งบประมาณแผ่นดิน)'),
 (2, 2, 2, 1, 2, '25691001', '080000', 0, 100000, 100000, 100000, 100000, 1, 'ตั้งงบประมาณ(เงินรายได้)'),
 (3, 3, 3, 1, 1, '25691001', '080000', 0, 50000, 50000, 50000, 50000, 1, 'ตั้งงบประมาณ(งบประมาณแผ่นดิน)');

-- The worklist's budget (FrmSetBudget, FrmGrantUnit, frmTransac): budget 1 open for the fiscal
-- year, unit 1 granted to admin with 100,000 put in (action 1).
insert into lib_acqrecbudget (budgetid, budgetcode, budgetname, opendate, opentime, closedate, closetime, status) values (1, 'FY2570', 'งบประมาณประจำปี 2570', '25691001', '0800', '25700930', '1700', 1);
insert into lib_acqrecunit (unitid, budgetid, unitcode, unitname, parentunit, unitstatus, unitlock) values (1, 1, 'U01', 'ห้องสมุดกลาง', null, 1, '0'), (2, 1, 'U02', 'คณะวิทยาศาสตร์', '1', 1, '0');
insert into lib_acqrecunitrole (officerid, unitid) values (1, 1);
insert into lib_acqrectransac (acqtransacid, transacdate, transactime, unitid, actid, forecastcost, availableamount, actualcost, actualbalance, officerid, note) values (1, '25691001', '0800', 1, 1, 100000, 100000, 100000, 100000, 1, 'ตั้งงบประมาณ');
insert into lib_acqrecaction (actid, action) values (1, 'รับงบประมาณ'), (2, 'ตัดงบประมาณ'), (3, 'โอนงบประมาณ'), (4, 'รับโอนงบประมาณ'), (5, 'ยกเลิกรายการ'), (6, 'กำลังจัดซื้อ'), (7, 'เพิ่มคิว'), (8, 'เพิ่มหนังสือใหม่'), (9, 'จัดซื้อ'), (10, 'ปรับยอด'), (11, 'ปิดงบประมาณ'), (12, 'ปิดงบประมาณ'), (13, 'ลบรายการจัดหา'), (14, 'คืนงบประมาณ');
insert into lib_acqrecstatus (acqrecstatusid, acqrecstatus) values (0, 'ลบ'), (1, 'ใช้งาน');
insert into lib_acqrecprio (prioid, priority) values (1, 'ด่วนมาก'), (2, 'ด่วน'), (3, 'ปกติ');
insert into lib_acqrecsource (acqrecsourceid, acqrecsource) values (1, 'ผู้ใช้เสนอแนะ'), (2, 'บรรณารักษ์คัดเลือก'), (3, 'อภินันทนาการ');
insert into lib_acqrecprocess (processid, processname, activestatus, orderid) values (1, 'รอสั่งซื้อ', 1, 1), (2, 'สั่งซื้อแล้ว', 1, 2), (3, 'ได้รับแล้ว', 1, 3), (4, 'ลงรายการแล้ว', 1, 4), (5, 'ยกเลิก', 0, 5);
insert into lib_acqrectype (acqrectypeid, rectypenamethai, rectypenameeng, description, presetleader, preset008, dupcheckfield, necessaryfield, precatflag, continueflag, slashbudgetflag) values
 (1, 'หนังสือ', 'Book', 'หนังสือทั่วไป', '00000nam a2200000 a 4500', '      s2569    th            000 0 tha d', '/ISN/', '/Title/ISN/Quantity/NetPrice/Budget/UnitID/Prio/', 1, 0, 1),
 (2, 'วารสาร', 'Serial', 'วารสารและสิ่งพิมพ์ต่อเนื่อง', '00000nas a2200000 a 4500', '      c2569    th  x p       0   a0tha d', '/Title/', '/Title/Quantity/NetPrice/Budget/UnitID/Prio/', 0, 1, 1);

-- Receipt: the default examination team (admin chairs it); claims after 30 days.
insert into lib_acqexaminteam (excteamid, excteamdesc, defaultflag, useflag) values (1, 'คณะกรรมการตรวจรับพัสดุ', 1, 1);
insert into lib_acqposition (positionid, positionnamethai, positionnameeng) values (1, 'ประธานกรรมการ', 'Chairman');
insert into lib_acqinteam (excteamid, officerid, position) values (1, 1, '1');
insert into lib_acqclaimpolicy (claimid, claimperiod, claimtype) values (1, 30, 'book'), (2, 60, 'journal'), (3, 30, 'extend');
insert into lib_acqcashpolicy (cashid, maxlimit, normallimit, useflag) values (1, 50000, 10000, 1);
insert into lib_acqorderpolicy (ordpoid, maxapvlimit, maxordlimit, useflag) values (1, '500000', '100000', 1);
insert into lib_acqmaxrepeat (repeatid, buyflag, maxamount) values (1, '1', 3);

-- Document templates.
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (1, 'apv-TH', 'หนังสือขออนุมัติจัดซื้อ', 1, 'tha', 1, 'หนังสือขออนุมัติจัดซื้อ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (2, 'apv-TH', 'หนังสือขออนุมัติจัดซื้อ', 2, 'tha', 1, 'หนังสือขออนุมัติจัดซื้อ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (3, 'apv-EN', 'หนังสือขออนุมัติจัดซื้อ', 1, 'en', 1, 'Apv document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (4, 'apv-EN', 'หนังสือขออนุมัติจัดซื้อ', 2, 'en', 1, 'Apv document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (5, 'borrowing-TH', 'ใบยืมเงินทดรองจ่าย', 1, 'tha', 1, 'ใบยืมเงินทดรองจ่าย', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (6, 'borrowing-TH', 'ใบยืมเงินทดรองจ่าย', 2, 'tha', 1, 'ใบยืมเงินทดรองจ่าย', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (7, 'borrowing-EN', 'ใบยืมเงินทดรองจ่าย', 1, 'en', 1, 'Borrowing document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (8, 'borrowing-EN', 'ใบยืมเงินทดรองจ่าย', 2, 'en', 1, 'Borrowing document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (9, 'claim-TH', 'หนังสือทวงถาม', 1, 'tha', 1, 'หนังสือทวงถาม', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (10, 'claim-TH', 'หนังสือทวงถาม', 2, 'tha', 1, 'หนังสือทวงถาม', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (11, 'claim-EN', 'หนังสือทวงถาม', 1, 'en', 1, 'Claim document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (12, 'claim-EN', 'หนังสือทวงถาม', 2, 'en', 1, 'Claim document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (13, 'cmp-TH', 'หนังสือขออภินันทนาการ', 1, 'tha', 1, 'หนังสือขออภินันทนาการ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (14, 'cmp-TH', 'หนังสือขออภินันทนาการ', 2, 'tha', 1, 'หนังสือขออภินันทนาการ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (15, 'cmp-EN', 'หนังสือขออภินันทนาการ', 1, 'en', 1, 'Cmp document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (16, 'cmp-EN', 'หนังสือขออภินันทนาการ', 2, 'en', 1, 'Cmp document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (17, 'edbapvorder-TH', 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 1, 'tha', 1, 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (18, 'edbapvorder-TH', 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 2, 'tha', 1, 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (19, 'edbapvorder-EN', 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 1, 'en', 1, 'Edbapvorder document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (20, 'edbapvorder-EN', 'หนังสือขออนุมัติสั่งซื้อฐานข้อมูล', 2, 'en', 1, 'Edbapvorder document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (21, 'edbapvrenew-TH', 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 1, 'tha', 1, 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (22, 'edbapvrenew-TH', 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 2, 'tha', 1, 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (23, 'edbapvrenew-EN', 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 1, 'en', 1, 'Edbapvrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (24, 'edbapvrenew-EN', 'หนังสือขออนุมัติต่ออายุฐานข้อมูล', 2, 'en', 1, 'Edbapvrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (25, 'edbestimate-TH', 'แบบประเมินฐานข้อมูล', 1, 'tha', 1, 'แบบประเมินฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (26, 'edbestimate-TH', 'แบบประเมินฐานข้อมูล', 2, 'tha', 1, 'แบบประเมินฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (27, 'edbestimate-EN', 'แบบประเมินฐานข้อมูล', 1, 'en', 1, 'Edbestimate document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (28, 'edbestimate-EN', 'แบบประเมินฐานข้อมูล', 2, 'en', 1, 'Edbestimate document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (29, 'edbpickchoose-TH', 'หนังสือคัดเลือกฐานข้อมูล', 1, 'tha', 1, 'หนังสือคัดเลือกฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (30, 'edbpickchoose-TH', 'หนังสือคัดเลือกฐานข้อมูล', 2, 'tha', 1, 'หนังสือคัดเลือกฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (31, 'edbpickchoose-EN', 'หนังสือคัดเลือกฐานข้อมูล', 1, 'en', 1, 'Edbpickchoose document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (32, 'edbpickchoose-EN', 'หนังสือคัดเลือกฐานข้อมูล', 2, 'en', 1, 'Edbpickchoose document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (33, 'edbrenew-TH', 'หนังสือต่ออายุฐานข้อมูล', 1, 'tha', 1, 'หนังสือต่ออายุฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (34, 'edbrenew-TH', 'หนังสือต่ออายุฐานข้อมูล', 2, 'tha', 1, 'หนังสือต่ออายุฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (35, 'edbrenew-EN', 'หนังสือต่ออายุฐานข้อมูล', 1, 'en', 1, 'Edbrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (36, 'edbrenew-EN', 'หนังสือต่ออายุฐานข้อมูล', 2, 'en', 1, 'Edbrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (37, 'edbtrial-TH', 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 1, 'tha', 1, 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (38, 'edbtrial-TH', 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 2, 'tha', 1, 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (39, 'edbtrial-EN', 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 1, 'en', 1, 'Edbtrial document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (40, 'edbtrial-EN', 'หนังสือขออนุมัติทดลองใช้ฐานข้อมูล', 2, 'en', 1, 'Edbtrial document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (41, 'edbvdtrial-TH', 'หนังสือขอทดลองใช้ฐานข้อมูล', 1, 'tha', 1, 'หนังสือขอทดลองใช้ฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (42, 'edbvdtrial-TH', 'หนังสือขอทดลองใช้ฐานข้อมูล', 2, 'tha', 1, 'หนังสือขอทดลองใช้ฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (43, 'edbvdtrial-EN', 'หนังสือขอทดลองใช้ฐานข้อมูล', 1, 'en', 1, 'Edbvdtrial document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (44, 'edbvdtrial-EN', 'หนังสือขอทดลองใช้ฐานข้อมูล', 2, 'en', 1, 'Edbvdtrial document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (45, 'journalclaim-TH', 'หนังสือทวงวารสาร', 1, 'tha', 1, 'หนังสือทวงวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (46, 'journalclaim-TH', 'หนังสือทวงวารสาร', 2, 'tha', 1, 'หนังสือทวงวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (47, 'journalclaim-EN', 'หนังสือทวงวารสาร', 1, 'en', 1, 'Journalclaim document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (48, 'journalclaim-EN', 'หนังสือทวงวารสาร', 2, 'en', 1, 'Journalclaim document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (49, 'journalrenew-TH', 'หนังสือต่ออายุวารสาร', 1, 'tha', 1, 'หนังสือต่ออายุวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (50, 'journalrenew-TH', 'หนังสือต่ออายุวารสาร', 2, 'tha', 1, 'หนังสือต่ออายุวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (51, 'journalrenew-EN', 'หนังสือต่ออายุวารสาร', 1, 'en', 1, 'Journalrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (52, 'journalrenew-EN', 'หนังสือต่ออายุวารสาร', 2, 'en', 1, 'Journalrenew document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (53, 'po-TH', 'ใบสั่งซื้อ', 1, 'tha', 1, 'ใบสั่งซื้อ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (54, 'po-TH', 'ใบสั่งซื้อ', 2, 'tha', 1, 'ใบสั่งซื้อ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (55, 'po-EN', 'ใบสั่งซื้อ', 1, 'en', 1, 'Po document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (56, 'po-EN', 'ใบสั่งซื้อ', 2, 'en', 1, 'Po document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (57, 'quo-TH', 'หนังสือขอใบเสนอราคา', 1, 'tha', 1, 'หนังสือขอใบเสนอราคา', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (58, 'quo-TH', 'หนังสือขอใบเสนอราคา', 2, 'tha', 1, 'หนังสือขอใบเสนอราคา', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (59, 'quo-EN', 'หนังสือขอใบเสนอราคา', 1, 'en', 1, 'Quo document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (60, 'quo-EN', 'หนังสือขอใบเสนอราคา', 2, 'en', 1, 'Quo document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (61, 'quotation-TH', 'หนังสือขอใบเสนอราคา', 1, 'tha', 1, 'หนังสือขอใบเสนอราคา', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (62, 'quotation-TH', 'หนังสือขอใบเสนอราคา', 2, 'tha', 1, 'หนังสือขอใบเสนอราคา', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (63, 'quotation-EN', 'หนังสือขอใบเสนอราคา', 1, 'en', 1, 'Quotation document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (64, 'quotation-EN', 'หนังสือขอใบเสนอราคา', 2, 'en', 1, 'Quotation document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (65, 'receipt-TH', 'ใบตรวจรับ', 1, 'tha', 1, 'ใบตรวจรับ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (66, 'receipt-TH', 'ใบตรวจรับ', 2, 'tha', 1, 'ใบตรวจรับ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (67, 'receipt-EN', 'ใบตรวจรับ', 1, 'en', 1, 'Receipt document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (68, 'receipt-EN', 'ใบตรวจรับ', 2, 'en', 1, 'Receipt document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (69, 'register-TH', 'หนังสือสมัครสมาชิกวารสาร', 1, 'tha', 1, 'หนังสือสมัครสมาชิกวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (70, 'register-TH', 'หนังสือสมัครสมาชิกวารสาร', 2, 'tha', 1, 'หนังสือสมัครสมาชิกวารสาร', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (71, 'register-EN', 'หนังสือสมัครสมาชิกวารสาร', 1, 'en', 1, 'Register document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (72, 'register-EN', 'หนังสือสมัครสมาชิกวารสาร', 2, 'en', 1, 'Register document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (73, 'requishion-TH', 'ใบเบิกเงินสด', 1, 'tha', 1, 'ใบเบิกเงินสด', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (74, 'requishion-TH', 'ใบเบิกเงินสด', 2, 'tha', 1, 'ใบเบิกเงินสด', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (75, 'requishion-EN', 'ใบเบิกเงินสด', 1, 'en', 1, 'Requishion document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (76, 'requishion-EN', 'ใบเบิกเงินสด', 2, 'en', 1, 'Requishion document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (77, 'resourcecat-TH', 'แจ้งรายการทรัพยากรใหม่', 1, 'tha', 1, 'แจ้งรายการทรัพยากรใหม่', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (78, 'resourcecat-TH', 'แจ้งรายการทรัพยากรใหม่', 2, 'tha', 1, 'แจ้งรายการทรัพยากรใหม่', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (79, 'resourcecat-EN', 'แจ้งรายการทรัพยากรใหม่', 1, 'en', 1, 'Resourcecat document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (80, 'resourcecat-EN', 'แจ้งรายการทรัพยากรใหม่', 2, 'en', 1, 'Resourcecat document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (81, 'resourcestatus-TH', 'แจ้งสถานะรายการเสนอแนะ', 1, 'tha', 1, 'แจ้งสถานะรายการเสนอแนะ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (82, 'resourcestatus-TH', 'แจ้งสถานะรายการเสนอแนะ', 2, 'tha', 1, 'แจ้งสถานะรายการเสนอแนะ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (83, 'resourcestatus-EN', 'แจ้งสถานะรายการเสนอแนะ', 1, 'en', 1, 'Resourcestatus document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (84, 'resourcestatus-EN', 'แจ้งสถานะรายการเสนอแนะ', 2, 'en', 1, 'Resourcestatus document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (85, 'thanks-TH', 'หนังสือขอบคุณ', 1, 'tha', 1, 'หนังสือขอบคุณ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (86, 'thanks-TH', 'หนังสือขอบคุณ', 2, 'tha', 1, 'หนังสือขอบคุณ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (87, 'thanks-EN', 'หนังสือขอบคุณ', 1, 'en', 1, 'Thanks document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (88, 'thanks-EN', 'หนังสือขอบคุณ', 2, 'en', 1, 'Thanks document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (89, 'edborder-TH', 'ใบสั่งซื้อฐานข้อมูล', 1, 'tha', 1, 'ใบสั่งซื้อฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (90, 'edborder-TH', 'ใบสั่งซื้อฐานข้อมูล', 2, 'tha', 1, 'ใบสั่งซื้อฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (91, 'edborder-EN', 'ใบสั่งซื้อฐานข้อมูล', 1, 'en', 1, 'Edborder document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (92, 'edborder-EN', 'ใบสั่งซื้อฐานข้อมูล', 2, 'en', 1, 'Edborder document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (93, 'edbexamine-TH', 'ใบตรวจรับฐานข้อมูล', 1, 'tha', 1, 'ใบตรวจรับฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (94, 'edbexamine-TH', 'ใบตรวจรับฐานข้อมูล', 2, 'tha', 1, 'ใบตรวจรับฐานข้อมูล', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (95, 'edbexamine-EN', 'ใบตรวจรับฐานข้อมูล', 1, 'en', 1, 'Edbexamine document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (96, 'edbexamine-EN', 'ใบตรวจรับฐานข้อมูล', 2, 'en', 1, 'Edbexamine document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (97, 'borrowingclear-TH', 'ใบล้างเงินยืม', 1, 'tha', 1, 'ใบล้างเงินยืม', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (98, 'borrowingclear-TH', 'ใบล้างเงินยืม', 2, 'tha', 1, 'ใบล้างเงินยืม', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (99, 'borrowingclear-EN', 'ใบล้างเงินยืม', 1, 'en', 1, 'Borrowingclear document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (100, 'borrowingclear-EN', 'ใบล้างเงินยืม', 2, 'en', 1, 'Borrowingclear document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (109, 'quotationbookfair-TH', 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 1, 'tha', 1, 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (102, 'quotationbookfair-TH', 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 2, 'tha', 1, 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (103, 'quotationbookfair-EN', 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 1, 'en', 1, 'Quotationbookfair document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (104, 'quotationbookfair-EN', 'หนังสือขอใบเสนอราคางานสัปดาห์หนังสือ', 2, 'en', 1, 'Quotationbookfair document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (105, 'orderbookfair-TH', 'ใบสั่งซื้องานสัปดาห์หนังสือ', 1, 'tha', 1, 'ใบสั่งซื้องานสัปดาห์หนังสือ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (106, 'orderbookfair-TH', 'ใบสั่งซื้องานสัปดาห์หนังสือ', 2, 'tha', 1, 'ใบสั่งซื้องานสัปดาห์หนังสือ', 'ห้องสมุดขอส่งเอกสารตามรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (107, 'orderbookfair-EN', 'ใบสั่งซื้องานสัปดาห์หนังสือ', 1, 'en', 1, 'Orderbookfair document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values (108, 'orderbookfair-EN', 'ใบสั่งซื้องานสัปดาห์หนังสือ', 2, 'en', 1, 'Orderbookfair document', 'The library sends the document listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');

-- The wording a notice to a suggester starts from (FrmCreateDocForUser reads docid 101, in English 201).
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values
 (101, 'foruser-TH', 'แจ้งสถานะรายการเสนอแนะ', 1, 'tha', 1, 'แจ้งสถานะรายการเสนอแนะ', 'ห้องสมุดขอแจ้งสถานะรายการทรัพยากรที่ท่านเสนอแนะ ดังรายการที่แนบมานี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001'),
 (201, 'foruser-EN', 'Status of your suggestions', 1, 'en', 1, 'Status of your suggestions', 'The library lets you know the status of the titles you suggested, listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');

-- A journal subscribed through acquisition: Journal of Library Science (the serial module's
-- holding h00000001, its issues from April 2567 not received), straight from its publisher
-- (vendor 2) on the central library's unit, its subscription ending at the close of 2569
-- (within the 30 days renewal notice), and the ways a subscription is paid.
insert into lib_acqsrlpaytype (paytypeid, paytypeth, paytypeen) values (0, 'เงินสด', 'Cash'), (1, 'เช็ค', 'Cheque'), (2, 'โอนเงิน', 'Bank transfer');
insert into lib_acqbib (acqbibid, title, author, isbn, bibid, publisherid, vdid, patronid, prioid, mattypeid, mediatype, langcode, year, upid, repeatflag, reason) values
 (900, 'Journal of Library Science', 'Library Science Society', '1234-5679', '7002', 2, 2, 1, 3, 2, 0, 'eng', '2567', 1, 0, 'วารสารวิชาการของสาขา');
insert into lib_acqitem (acqitemid, acqbibid, acqtypeid, processid, itemstatus, srlstatus, vdid, upid, locationid, patronid, price, discount, netprice, unit, origin) values
 (900, 900, 5, 902, 15, 2, 2, 1, 1, 1, 3000, 0, 3000, 1, 'SR');
insert into lib_acqsrlregister (regid, acqbibid, acqitemid, freqid, startyear, numyear, startissue, fee, payamount, payfee, isfirstregis, locationid, vdid, officerid, lastupdate) values
 (900, 900, 900, 'm', 2569, 1, 'v.14 no.1', '3000', 3000, '0', 1, 1, 2, 1, '25690105');
insert into lib_acqsrlsubscription (scrpid, regid, memberno, invoiceno, dateentered, officerid, memberflag, vdid, enddate, locationid, isfirstregis) values
 (900, 900, 'M2569-001', 'INV2569-001', '25690105', 1, 1, 2, '25691231', 1, 1);

-- The screens the menu keeps hidden (quotations, cash purchases and the book fair sit under Node2,
-- which FrmMenu always removes; suggestion history and notices to users are removed too): the
-- officer reaches them from the shell's shortcut bar (FrmMenu.CallShortcut).
insert into lib_pinform (formid, formname, projectpath) values (101, 'FrmQuotation', 'Acquisition.exe'), (102, 'FrmCash', 'Acquisition.exe'), (103, 'FrmBookFair', 'Acquisition.exe'), (104, 'FrmSuggestionHistory', 'Acquisition.exe'), (105, 'FrmMailToUser', 'Acquisition.exe');
insert into lib_pinlink (pinid, formid, icon, defaultparameter) values (101, 101, 'Acquisition100', ''), (102, 102, 'Acquisition100', ''), (103, 103, 'Acquisition100', ''), (104, 104, 'Acquisition100', ''), (105, 105, 'Acquisition100', '');
insert into lib_pinrole (officerid, pinid, pinorder, title) values (1, 101, 101, 'ใบเสนอราคา'), (1, 102, 102, 'จัดซื้อเงินสด'), (1, 103, 103, 'สัปดาห์หนังสือ'), (1, 104, 104, 'ประวัติการเสนอแนะ'), (1, 105, 105, 'แจ้งผู้ใช้');

-- Patrons who suggest titles (member id = user id, as the gift list and the selection's copies
-- join them), and the patron account of the officer admin (member 1, user 1), where the officer's
-- location is read and whom a title the officer adds names as its suggester.
insert into lib_ptmember (memberid, prefixid, fnamethai, lnamethai, fnameeng, lnameeng, email, mobile) values (2001, 1, 'วิชัย', 'สอนดี', 'Wichai', 'Sondee', 'wichai@elverix.local', '0820000001'), (2002, 1, 'มาลี', 'ใฝ่รู้', 'Malee', 'Fairu', 'malee@elverix.local', '0820000002');
insert into lib_ptuser (userid, memberid, barcode, usercode, pttypeid, locationid, userstatus, locked, priority, startdate, expiredate, currentdeposit, ddlocationid)
  select 2001, 2001, 'P2001', 'P2001', 1, 1, 1, 0, 0, '25600101', '25991231', 0, 0 from dual
  union all select 2002, 2002, 'P2002', 'P2002', 1, 1, 1, 0, 0, '25600101', '25991231', 0, 0 from dual
  union all select 1, 1, 'S0001', 'S0001', 1, 1, 1, 0, 0, '25600101', '25991231', 0, 0 from dual;
-- They are staff: the mail that tells suggesters of their titles' step reads the e-mail of an employee.
insert into lib_ptemployee (userid) values (2001), (2002);
insert into lib_acqlocationresp (locationid, officerid) values (1, 1);

-- Suggestions patrons confirmed on the web (status 1), waiting in FrmSuggestion, and one new one
-- (status 0) not yet confirmed.
insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values
 (1, 'การจัดการห้องสมุดยุคดิจิทัล', 'สมศักดิ์ วงศ์ใหญ่', '9786160000017', 2, '2566', '1', 2, 350, 350, 'ใช้ประกอบการสอนวิชาการจัดการสารสนเทศ', '25691201', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 2, 1, 'เล่ม'),
 (2, 'Data Science for Librarians', 'Yunfei Du', '9781440871214', 2, '2020', '2', 1, 1500, 1500, 'Course reading', '25691202', '110000', 1, 1, 0, 2002, 1, 1, 0, 'eng', 3, 1, 'copy'),
 (3, 'ประวัติศาสตร์การพิมพ์ไทย', 'วิมล พงศ์พิพัฒน์', '9786160000024', 2, '2565', '3', 1, 280, 280, 'เพิ่มเติมหมวดประวัติศาสตร์', '25691203', '120000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม'),
 (4, 'Metadata Basics', 'Marcia Zeng', '9780815397595', 2, '2022', '1', 1, 2100, 2100, 'Reference', '25691210', '090000', 0, 0, 0, 2002, 1, 1, 0, 'eng', 3, 1, 'copy'),
 (5, 'การอนุรักษ์เอกสารโบราณ', 'ประพันธ์ ศรีสุข', '9786160000031', 2, '2567', '1', 3, 420, 420, 'สำหรับงานจดหมายเหตุ', '25691204', '130000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 2, 1, 'เล่ม'),
 (6, 'Information Retrieval', 'Christopher Manning', '9780521865715', 2, '2008', '1', 1, 1800, 1800, 'Course reading', '25691205', '140000', 1, 1, 0, 2002, 1, 1, 0, 'eng', 3, 2, 'copy'),
 (7, 'คู่มือการทำรายการทรัพยากรสารสนเทศ', 'นันทา วิทวุฒิศักดิ์', '9786160000048', 2, '2564', '2', 2, 300, 300, 'ใช้ในงานวิเคราะห์หมวดหมู่', '25691206', '150000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, 1, 'เล่ม'),
 (8, 'Digital Preservation', 'Adrian Brown', '9781856047555', 2, '2013', '1', 1, 2400, 2400, 'Reference', '25691207', '160000', 1, 1, 0, 2002, 1, 1, 0, 'eng', 3, 1, 'copy'),
 (9, 'การจัดการความรู้ในองค์กร', 'บุญดี บุญญากิจ', '9786160000055', 2, '2563', '1', 2, 250, 250, 'ใช้ประกอบการอบรม', '25691207', '160000', 1, 1, 0, 2002, 1, 1, 0, 'eng', 3, 1, 'copy'),
 (10, 'Library Data Management', 'Kristin Briney', '9781784271039', 2, '2021', '1', 1, 990, 990, 'Reference', '25691207', '160000', 1, 1, 0, 2002, 1, 1, 0, 'eng', 3, 1, 'copy'),
 (11, 'การออกแบบห้องสมุดสมัยใหม่', 'ธนา ใจดี', '9786160000062', 2, '2021', '1', 1, 990, 990, 'Reference', '25691207', '160000', 1, 1, 0, 2002, 1, 1, 0, 'tha', 3, 1, 'เล่ม');

-- A title the library already holds (the program's own id forms b######## and i########, which
-- the acquisition and cataloguing code count on when they number the next record and item): the
-- third suggestion repeats it, and the duplicate checks find it by title and ISBN.
insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear, edition) values ('b00000100', 'ประวัติศาสตร์การพิมพ์ไทย', 'วิมล พงศ์พิพัฒน์', 'tha', 1, 1, 'สำนักพิมพ์มหาวิทยาลัย', 2565, '3');
insert into lib_bibleader (bibid, leader) values ('b00000100', '00000nam a2200000 a 4500');
insert into lib_bibisbn (bibid, isbnissn, normalisbnissn, tagid) values ('b00000100', '9786160000024', '9786160000024', '020');
insert into lib_item (itemid, barcode, bibid, callno, itemclassid, collectionid, itemstatusid, locationid, currentlocationid, controlstatus, price, copy, cirperiodflag, countcheckout, entrydate) values ('i00000100', 'ACQ0001', 'b00000100', 'Z186.T5 ว64', 1, '1', 1, 1, 1, 1, 280, 1, 0, 0, '25660101');

-- Budget transaction types (Policy.INSERT_TRANSACTION): negflag 1 takes the amount off; inserttype
-- 1 moves the real and the reserved balance, 2 the real one, 3 the reserved one.
insert into lib_acqtransactiontype (tstypeid, tstypedetail, negflag, inserttype) values
 (9, 'ตัดงบประมาณประมาณการ', 1, 3), (10, 'ตรวจรับ', 1, 2), (15, 'คืนงบประมาณ', 0, 3), (16, 'ตัดงบเพิ่ม', 1, 3), (17, 'ค่าใช้จ่ายเพิ่มเติม', 1, 1);
-- The budget screens' types (AcqPolicy.INSERT_TRANSACTION): each moves the real and the reserved
-- balance, as its callers move balance and balancetemp; the giving side's is taken off, and the
-- note, the other unit's code or the budget source, follows the text.
insert into lib_acqtransactiontype (tstypeid, tstypedetail, negflag, inserttype) values
 (1, 'ตั้งงบประมาณ', 0, 1), (3, 'จัดสรรงบประมาณให้', 1, 1), (4, 'รับจัดสรรงบประมาณจาก', 0, 1),
 (5, 'โอนงบประมาณให้', 1, 1), (6, 'รับโอนงบประมาณจาก', 0, 1), (7, 'ยืมงบประมาณจาก', 0, 1), (8, 'ให้ยืมงบประมาณแก่', 1, 1),
 (23, 'คืนเงินยืมงบประมาณให้', 1, 1), (24, 'รับคืนเงินยืมงบประมาณจาก', 0, 1), (25, 'ลดงบประมาณ', 1, 1), (26, 'เพิ่มงบประมาณ', 0, 1);

-- The patron types that may suggest and register titles at the central library (the officer's own
-- patron record is of type 1).
insert into lib_acqpossuggest (positionid, locationid) values (1, 1);

-- E-databases patrons suggested on the web (status 2), waiting in the selection screen's tab.
insert into lib_acqedbsuggest (esgid, esgtitle, esgdescription, esgvdid, esglink, esgreason, esgstatus, suggestuserid, esgdate, esgrepeatflag)
  values (1, 'ฐานข้อมูลวารสารวิทยาศาสตร์', 'บทความวารสารวิทยาศาสตร์ฉบับเต็ม', 4, 'http://127.0.0.1/science', 'ประกอบการค้นคว้าข้อมูล', 2, 2001, '25690110', 0),
         (2, 'ฐานข้อมูลกฎหมายไทย', 'คำพิพากษาและกฎหมาย', 4, 'http://127.0.0.1/law', 'ประกอบการค้นคว้าข้อมูล', 2, 2002, '25690111', 0);

-- A confirmed suggestion of two copies, with no budget unit yet, bought by price agreement
-- (quotations).
insert into lib_acqsuggestion (sgid, sgtitle, sgauthor, sgisbn, sgpublisher, sgyear, sgedition, sgquantity, sgprice, sgnetprice, sgreason, sgdate, sgtime, sgstatus, confirmflag, sgrepeatflag, suggestuserid, locationid, mattypeid, mediatype, langcode, prioid, upid, unit) values
 (41, 'สถิติสำหรับงานวิจัยสารสนเทศ', 'อรุณ แสงทอง', '9786160000413', 2, '2567', '1', 2, 1000, 1000, 'ใช้ประกอบการสอน', '25691208', '100000', 1, 1, 0, 2001, 1, 1, 0, 'tha', 3, null, 'เล่ม');

-- The worklist columns the officer shows and exports (the worklist's column dialog saves them).
insert into lib_acqshowcol (officerid, listcolumn) values (1, '/AcqCode/Title/Author/ISN/Quantity/CoverPrice/NetPrice/Unit/Publisher/Expiredate/Note/Year/Edition/');
