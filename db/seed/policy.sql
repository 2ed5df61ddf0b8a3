-- PolicyManagement (011): the switches and settings its screens read, the system controls its
-- menu and loan-policy screen check (11 member cards, 27 self-check, 29 resource delivery; not
-- modules of the menu bar, menuorder 0).
insert ignore into lib_parameter (`key`, value) values ('GlobalTemplateMARC', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('UseAcqSerial', 'TRUE');
insert ignore into lib_parameter (`key`, value) values ('UseEDatabase', 'TRUE');
insert ignore into lib_parameter (`key`, value) values ('BRAPVFLAG', '1');
insert ignore into lib_parameter (`key`, value) values ('BookShelf', 'http://127.0.0.1/bookshelf');
insert ignore into lib_parameter (`key`, value) values ('SMTP', '127.0.0.1');
insert ignore into lib_parameter (`key`, value) values ('SendmailAuth', '25;False;library@elverix.ac.th;;False;');
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (11, 'Member Card', null, 1, 0);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (27, 'Self Check', null, 1, 0);
insert into lib_systemcontrol (sysid, systemname, executepath, useflag, menuorder) values (29, 'Resource Delivery', null, 1, 0);
-- The self-check (SIP2) screen messages in each language (FrmPOCirSIP2 edits them).
insert into lib_sip2lang (code, language) values ('000', 'English');
insert into lib_sip2lang (code, language) values ('001', 'Thai');
insert into lib_sip2msg (langcode, checkoutok, checkinok, renewok, patronblocked, itemnotfound) values ('000', 'Item checked out', 'Item checked in', 'Item renewed', 'Please contact the library staff', 'Item not found');
insert into lib_sip2msg (langcode, checkoutok, checkinok, renewok, patronblocked, itemnotfound) values ('001', 'ยืมเรียบร้อย', 'คืนเรียบร้อย', 'ยืมต่อเรียบร้อย', 'กรุณาติดต่อเจ้าหน้าที่', 'ไม่พบรายการ');
-- Document-delivery fee kinds besides Circulation's per-item one (FrmPOCirDDPolicy switches between them).
insert into lib_ddcosttype (ddcosttypeid, ddcosttype, ddcosttyperate, ddcosttypeactive) values (0, 'ไม่คิดค่าบริการ', 0, 0);
insert into lib_ddcosttype (ddcosttypeid, ddcosttype, ddcosttyperate, ddcosttypeactive) values (2, 'ต่อครั้ง', 0, 0);
-- The receipt kinds of Patron's deposit receipts (cirfintypeid 3-5 of lib_cirinvdtemplate), so the
-- receipt-template list (FrmPOCirManageInvoice), which joins each template to its kind, shows them.
insert into lib_cirfintype (cirfintypeid, cirfintypename) select 3, 'เติมเงิน' from dual where not exists (select 1 from lib_cirfintype where cirfintypeid = 3);
insert into lib_cirfintype (cirfintypeid, cirfintypename) select 4, 'คืนเงิน' from dual where not exists (select 1 from lib_cirfintype where cirfintypeid = 4);
insert into lib_cirfintype (cirfintypeid, cirfintypename) select 5, 'ยกเลิกรายการ' from dual where not exists (select 1 from lib_cirfintype where cirfintypeid = 5);
-- The system's receipt of each kind (1-5) on A4 (printtype 1, ids 41-45) and slip (2, ids 51-55),
-- ownerofficer '9': what the receipt editor's Load default (FrmInvoice.Load_default) copies into a new
-- template. Each has the query and lines of location 1's default of its kind.
insert into lib_cirinvdtemplate (cirinvdtempid, cirfintypeid, cirfintype, ownerofficer, printtype, papersize, padding, setdefault, cirinvdquery)
  select t.cirinvdtempid + p.n * 10, t.cirfintypeid, t.cirfintype, '9', p.n, p.papersize, p.padding, 0, t.cirinvdquery
  from lib_cirinvdtemplate t, (select 1 n, '300' papersize, '40;40;40;40' padding from dual union all select 2, '302', '8;8;8;8' from dual) p
  where t.locationid = 1 and t.setdefault = 1;
insert into lib_cirinvdtempdata (invtempdataid, cirinvdtempid, invdpart, align, name, display, data, querytext, ordertext, visibletext)
  select d.invtempdataid + p.n * 100, d.cirinvdtempid + p.n * 10, d.invdpart, d.align, d.name, d.display, d.data, d.querytext, d.ordertext, d.visibletext
  from lib_cirinvdtempdata d, (select 1 n from dual union all select 2 from dual) p where d.cirinvdtempid between 31 and 35;
select setval(lib_cirinvdtemp_seq, 60);
select setval(lib_cirinvdtempdata_seq, 300);
-- The acquisition and budget documents' page (A4, cm) and type settings of the seeded locations (CL 1, BR 2): the budget
-- screens lay their reports out from them (DocumentLayout) and the acquisition policy edits them.
insert into lib_acqdocumentsetting (locationid, pagewidth, pageheight, marginleft, marginright, margintop, marginbottom,
    envelopewidth, envelopeheight, fontname, fontsize, enfontname, enfontsize, logowidth, logoheight, logoleft, logocenter, logoright,
    titlesize, titleleft, titlecenter, titleright, titlebold, titleregular, titleitalic, titleunderline,
    docnosize, docnoleft, docnocenter, docnoright, docnobold, docnoregular, docnoitalic, docnounderline,
    datesize, dateleft, datecenter, dateright, datebold, dateregular, dateitalic, dateunderline)
select locationid, 21, 29.7, 2, 1.5, 1.5, 1.5, 22, 11, 'Tahoma', 12, 'Tahoma', 12, 2, 2, 1, 0, 0,
    16, 0, 1, 0, 1, 0, 0, 0, 12, 1, 0, 0, 0, 1, 0, 0, '12', '0', '0', '1', '0', '1', '0', '0'
from (select 1 as locationid from dual union all select 2 from dual) l;
-- The blocks a loan checks (Circulation's CirPatron.eBlockType numbers them), which the loan
-- policy's block tab (FrmPOCirMain) names and lib_checkblock rules refer to.
insert into lib_blockcode (blockid, blockdesth) values (1, 'ค่าปรับต่อรายการเกินกำหนด'), (2, 'ค้างส่งเกินกำหนด'), (3, 'ค่าปรับรวมเกินกำหนด'),
  (4, 'มีทรัพยากรสูญหาย'), (5, 'สมาชิกหมดอายุ'), (6, 'ค่าปรับค้างชำระเกินกำหนด');
-- The staff's lines of work (FrmPOFacultyProgramLine): the seeded positions (patron.sql) are in line 1, and a new
-- position is added to a line.
insert into lib_ptline (lineid, linenamethai, linenameeng, linestatus) values (1, 'สายวิชาการ', 'Academic', 1), (2, 'สายสนับสนุน', 'Support', 1);
select setval(lib_ptline_seq, 2);
-- The budget transfer document of the central library (FrmBudgetTransaction, FrmBudgetDoc), as Acquisition's documents: its
-- code (docabb) in Thai and English, each as a document (doctype 1) and an e-mail (2).
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values
 (110, 'transfer-TH', 'ใบโอนงบประมาณ', 1, 'tha', 1, 'การโอนงบประมาณ', 'ห้องสมุดขอแจ้งการโอนงบประมาณระหว่างหน่วยงานตามรายการนี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001'),
 (111, 'transfer-TH', 'ใบโอนงบประมาณ', 2, 'tha', 1, 'การโอนงบประมาณ', 'ห้องสมุดขอแจ้งการโอนงบประมาณระหว่างหน่วยงานตามรายการนี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001'),
 (112, 'transfer-EN', 'ใบโอนงบประมาณ', 1, 'en', 1, 'Budget transfer', 'The library transfers the budget between the units listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001'),
 (113, 'transfer-EN', 'ใบโอนงบประมาณ', 2, 'en', 1, 'Budget transfer', 'The library transfers the budget between the units listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
-- The budget lending document (FrmBudgetTransaction), in the same way.
insert into lib_acqdocumenttemplate (docid, docabb, docname, doctype, language, locationid, subject, "body", footer, patron, position, tel, fax) values
 (114, 'borrow-TH', 'ใบยืมงบประมาณ', 1, 'tha', 1, 'การยืมงบประมาณ', 'ห้องสมุดขอแจ้งการยืมงบประมาณระหว่างหน่วยงานตามรายการนี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001'),
 (115, 'borrow-TH', 'ใบยืมงบประมาณ', 2, 'tha', 1, 'การยืมงบประมาณ', 'ห้องสมุดขอแจ้งการยืมงบประมาณระหว่างหน่วยงานตามรายการนี้', 'ขอแสดงความนับถือ', 'ผู้อำนวยการห้องสมุด', 'ผู้อำนวยการห้องสมุด', '02-000-0000', '02-000-0001'),
 (116, 'borrow-EN', 'ใบยืมงบประมาณ', 1, 'en', 1, 'Budget lending', 'The library lends the budget between the units listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001'),
 (117, 'borrow-EN', 'ใบยืมงบประมาณ', 2, 'en', 1, 'Budget lending', 'The library lends the budget between the units listed below.', 'Yours sincerely', 'Library Director', 'Library Director', '02-000-0000', '02-000-0001');
