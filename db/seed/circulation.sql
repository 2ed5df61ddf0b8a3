-- Circulation (006): the switches and codes its screens read, the loan, fine and hold rules of the
-- seeded location, a second branch for transits, opening hours, mail templates, and a few patrons
-- and items to lend. Dates are Buddhist-era yyyyMMdd, times HHmmss, as the program writes them.
insert ignore into lib_parameter (`key`, value) values ('CirPartDD', 'TRUE');
insert ignore into lib_parameter (`key`, value) values ('CirPartRD', 'TRUE');
insert ignore into lib_parameter (`key`, value) values ('CirPartDeposit', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('CirPartInsure', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('CirPartMailLocation', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('ShowPatronBefore', 'TRUE');
insert ignore into lib_parameter (`key`, value) values ('ReturnItemStatus', '6');
insert ignore into lib_parameter (`key`, value) values ('PayFineType', '0');
insert ignore into lib_parameter (`key`, value) values ('RENEWDUEDATE', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('Showpic', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('grpsumcir', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('FineHolidaybyItemLoc', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('CirRDCounterPriority', 'FALSE');
insert ignore into lib_parameter (`key`, value) values ('CirRDroundcount', '1');
insert ignore into lib_parameter (`key`, value) values ('ddtimeelapsed', '1');
insert ignore into lib_parameter (`key`, value) values ('InsurePercent', '0');
-- Mail (hold and request notices, warnings) goes to this machine's SMTP sink (stubs/files/serve.sh).
insert ignore into lib_parameter (`key`, value) values ('SMTP', '127.0.0.1');
insert ignore into lib_parameter (`key`, value) values ('InsureType', '0');

insert into lib_location (locationid, locationinitial, locationnamethai, locationnameeng, locationstatus, locationtel, lostday)
  select 2, 'BR', 'ห้องสมุดสาขา', 'Branch Library', 1, '02-000-0002', '14' from dual where not exists (select 1 from lib_location where locationid = 2);
-- Its default zone, as the location screen (011 FrmLocation) gives each new location: the first
-- login's registration window offers this branch first, and a location without a zone can't register.
insert into lib_vtczone (vtczoneid, vtczonename, vtczonedescription, vtccheckdel, locationid, vtczonestatus)
  select 2, 'default zone', 'default zone', 0, 2, 1 from dual where not exists (select 1 from lib_vtczone where locationid = 2);
insert into lib_returnpolicy (locationid, returnfrom) values (1, 2);
insert into lib_returnpolicy (locationid, returnfrom) values (2, 1);
insert into lib_locationpolicy (dayofweek, locationid, holflag, timeopen, timeclose, timeopenrcheckout, timeclosercheckout, timeopenrcheckin, timeclosercheckin)
  select d.n, l.locationid, 0, '000000', '235959', '000000', '235959', '000000', '235959'
  from (select 0 n from dual union all select 1 from dual union all select 2 from dual union all select 3 from dual
        union all select 4 from dual union all select 5 from dual union all select 6 from dual) d, (select 1 locationid from dual union all select 2 from dual) l;

insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 1, 'Available', 'ปกติ', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 1);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 2, 'Checked out', 'ยืมออก', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 2);
-- Status 2 is the loan: the checkout writes it and the check-in and renewal read it.
update lib_itemstatus set itemstatusname = 'ยืมออก', itemstatusdesc = 'Checked out', cirflag = 0 where itemstatusid = 2;
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 3, 'Lost', 'หาย', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 3);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 5, 'On hold shelf', 'รอผู้จองมารับ', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 5);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 6, 'Just returned', 'รอขึ้นชั้น', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 6);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 7, 'Returning to its branch', 'ส่งคืนสาขา', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 7);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 8, 'Sent for a hold', 'ส่งให้ผู้จอง', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 8);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 9, 'Sent for a request', 'ส่งให้ผู้ขอยืม', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 9);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 10, 'Waiting to return to its branch', 'รอส่งคืนสาขา', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 10);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 11, 'Waiting to send for a hold', 'รอส่งให้ผู้จอง', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 11);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 12, 'Waiting to send for a request', 'รอส่งให้ผู้ขอยืม', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 12);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 26, 'On hold shelf at another branch', 'รอผู้จองมารับ (ต่างสาขา)', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 26);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 27, 'Requested for delivery', 'รอจัดส่ง', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 27);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 29, 'Waiting for the requester', 'รอผู้ขอยืมมารับ', 1 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 29);
-- A copy reported lost (FrmCirLostItem.TransacAddLost writes 35), and one whose loss was settled by the patron
-- (TransacLibAcq, TransacBuy, TransacOtherpay write 4).
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 35, 'Reported lost', 'แจ้งหาย', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 35);
insert into lib_itemstatus (itemstatusid, itemstatusname, itemstatusdesc, cirflag) select 4, 'Lost and paid', 'แจ้งหาย ชำระแล้ว', 0 from dual where not exists (select 1 from lib_itemstatus where itemstatusid = 4);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 0, 'รอดำเนินการ', 'Waiting' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 0);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 1, 'แจ้งผู้จองแล้ว', 'Ready for pickup' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 1);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 2, 'รับแล้ว', 'Picked up' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 2);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 3, 'ยกเลิก', 'Cancelled' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 3);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 4, 'หมดอายุ', 'Expired' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 4);
insert into lib_ciritemholdstatus (holdstatus, statusnamethai, statusnameeng) select 5, 'แก้ไขคิว', 'Queue changed' from dual where not exists (select 1 from lib_ciritemholdstatus where holdstatus = 5);
insert into lib_cirreturntype (cirtypeid, cirtypename) select 1, 'คืนปกติ' from dual where not exists (select 1 from lib_cirreturntype where cirtypeid = 1);
insert into lib_cirreturntype (cirtypeid, cirtypename) select 2, 'คืนผ่าน Book drop' from dual where not exists (select 1 from lib_cirreturntype where cirtypeid = 2);
insert into lib_cirreturntype (cirtypeid, cirtypename) select 3, 'ยืมออฟไลน์' from dual where not exists (select 1 from lib_cirreturntype where cirtypeid = 3);
insert into lib_cirreturntype (cirtypeid, cirtypename) select 4, 'แจ้งหาย' from dual where not exists (select 1 from lib_cirreturntype where cirtypeid = 4);
insert into lib_cirpaymenttype (cpid, cpname, cpdesc, cpstatus, cpdelflag) select 1, 'เงินสด', 'Cash', '1', '0' from dual where not exists (select 1 from lib_cirpaymenttype where cpid = 1);
insert into lib_cirpaymenttype (cpid, cpname, cpdesc, cpstatus, cpdelflag) select 2, 'เงินประกัน', 'Deposit', '1', '0' from dual where not exists (select 1 from lib_cirpaymenttype where cpid = 2);
insert into lib_cirpaymenttype (cpid, cpname, cpdesc, cpstatus, cpdelflag) select 3, 'โอนเงิน', 'Transfer', '1', '0' from dual where not exists (select 1 from lib_cirpaymenttype where cpid = 3);
insert into lib_cirfintype (cirfintypeid, cirfintypename) select 1, 'ค่าปรับเกินกำหนดส่ง' from dual where not exists (select 1 from lib_cirfintype where cirfintypeid = 1);
insert into lib_cirfintype (cirfintypeid, cirfintypename) select 2, 'ค่าปรับทรัพยากรหาย' from dual where not exists (select 1 from lib_cirfintype where cirfintypeid = 2);
-- The fine receipts of location 1 on A4 (printtype 1), the default of each kind that CirMod.GetInvoiceSetting
-- and PrintInvoice read: overdue (1) and lost item (2). The query gives the invoice's rows: the header's
-- fields from the first, an item line (title with the amount paid, barcode) from each, and for a lost item
-- its price, times (collection), fee and overdue fine, from its lost row (its overdue fine's row has the
-- same lostid).
insert into lib_cirinvdtemplate (cirinvdtempid, cirfintypeid, cirfintype, locationid, printtype, papersize, padding, setdefault, cirinvdquery)
  select 30 + t.n, t.n, t.name, 1, '1', '300', '40;40;40;40', 1,
  'select u.barcode patroncode, m.fnamethai || '' '' || m.lnamethai patronname, pt.pttypenamethai, om.fnamethai || '' '' || om.lnamethai officername, f.transacofficer officerid, f.invoiceid, f.transacdate, f.transactime, cp.cpname, i.barcode, b.title, i.callno, i.bibid, f.realpaymoney'
  || t.cols || ' from lib_cirtransac f join lib_circulation c on c.cirid = f.cirid join lib_item i on i.itemid = c.itemid left join lib_bibinfo b on b.bibid = i.bibid join lib_ptuser u on u.userid = c.userid join lib_ptmember m on m.memberid = u.memberid left join lib_pttype pt on pt.pttypeid = u.pttypeid left join lib_cirpaymenttype cp on cp.cpid = f.cpid left join lib_ptofficer o on o.officerid = f.transacofficer left join lib_ptmember om on om.memberid = o.memberid'
  || t.joins || ' where f.invoiceid = ''{0}'' order by f.fintransacid'
  from (select 1 n, 'ค่าปรับเกินกำหนดส่ง' name, '' cols, '' joins from dual
   union all select 2, 'ค่าปรับทรัพยากรหาย', ', nvl(l.lostitemprice, 0) lostitemprice, nvl(co.mullost, 0) mullost, nvl(l.lostfee, 0) lostfee, nvl(l.lostfine, 0) titemfine',
   ' join lib_cirinformlost l on l.lostid = f.lostid and f.cirfintypeid = 2 left join lib_collection co on co.collectionid = i.collectionid' from dual) t;
insert into lib_cirinvdtempdata (invtempdataid, cirinvdtempid, invdpart, align, name, display, data, querytext, ordertext, visibletext)
  select t.n * 10 + l.k, 30 + t.n, l.part, l.align, l.name, l.name, decode(l.k, 2, t.title, l.data), l.querytext, l.ord, 1
  from (select 1 n, 'ใบเสร็จรับเงินค่าปรับ' title from dual union all select 2, 'ใบเสร็จรับเงินค่าทรัพยากรหาย' from dual) t,
  (select null kind, 1 k, '1' part, 'c' align, 'Location' name, '' data, 'select locationnamethai from lib_location where locationid = {0}' querytext, 1 ord from dual
   union all select null, 2, '1', 'c', 'Title', '', '', 2 from dual
   union all select null, 3, '1', 'l', 'Invoice', 'เลขที่ [InvoiceID]  วันที่ [Paydate]', '', 3 from dual
   union all select null, 4, '1', 'l', 'Patron', 'สมาชิก [PatronName] ([Patroncode]) [PatronType]', '', 4 from dual
   union all select null, 5, '1', 'l', 'Payment', 'ชำระโดย [Paymenttype]', '', 5 from dual
   union all select null, 6, '2', 'l', 'Item', '[TITLE]', '', 0 from dual
   union all select null, 7, '2', 'l', 'Barcode', '[BARCODE]', '', 1 from dual
   union all select 2, 8, '2', 'l', 'Price', 'ค่าทรัพยากร [price] x [n][sum]', '', 2 from dual
   union all select 2, 9, '2', 'l', 'Fee', 'ค่าดำเนินการ[fee]', '', 3 from dual
   union all select 2, 10, '2', 'l', 'Fine', 'ค่าปรับเกินกำหนด[itemfine]', '', 4 from dual
   union all select null, 0, '3', 'l', 'Officer', 'เจ้าหน้าที่ [Officer]', '', 0 from dual) l
  where l.kind is null or l.kind = t.n;
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 0, 'ค่าปรับ' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 0);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 1, 'จ่าย' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 1);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 2, 'ลดหย่อน' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 2);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 3, 'ยกเว้น' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 3);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 4, 'ยกเลิกการจ่าย' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 4);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 5, 'จ่ายอื่นๆ' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 5);
insert into lib_cirtransactype (cirtransactypeid, cirtransacname) select 6, 'ยกเลิกค่าปรับ' from dual where not exists (select 1 from lib_cirtransactype where cirtransactypeid = 6);
-- How a lost report was closed (lib_cirinformlost.closetype, as the lost-item screen writes it): the patron
-- brought a copy (2), paid for the library's copy (3), the copy was found (4), paid otherwise (6), the report
-- was cancelled (8).
insert into lib_cirlostitemstatus (lostitemstatusid, lostitemstatusname)
  select 2, 'สมาชิกซื้อทดแทน' from dual union all select 3, 'ชำระค่าทรัพยากรให้ห้องสมุดจัดซื้อ' from dual union all select 4, 'พบทรัพยากร' from dual
  union all select 6, 'ชำระอื่นๆ' from dual union all select 8, 'ยกเลิกการแจ้งหาย' from dual;

insert into lib_sendmailtype (mailtypeid, mailtypename, moduleid) select 1, 'แจ้งให้มารับทรัพยากร', 3 from dual where not exists (select 1 from lib_sendmailtype where mailtypeid = 1);
insert into lib_sendmailtype (mailtypeid, mailtypename, moduleid) select 2, 'แจ้งเตือนค้างส่ง', 3 from dual where not exists (select 1 from lib_sendmailtype where mailtypeid = 2);
insert into lib_sendmailtype (mailtypeid, mailtypename, moduleid) select 7, 'แจ้งเตือนค่าปรับค้างจ่าย', 3 from dual where not exists (select 1 from lib_sendmailtype where mailtypeid = 7);
insert into lib_sendmailtype (mailtypeid, mailtypename, moduleid) select 8, 'แจ้งเตือนทรัพยากรหาย', 3 from dual where not exists (select 1 from lib_sendmailtype where mailtypeid = 8);
insert into lib_sendmailtype (mailtypeid, mailtypename, moduleid) select 10, 'ยกเลิกการขอยืม', 3 from dual where not exists (select 1 from lib_sendmailtype where mailtypeid = 10);
insert into lib_sendmail (mailid, mailtypeid, locationid, mailfrom, subject, "body", footnote) values (1, 1, 1, 'library@elverix.local', 'ทรัพยากรที่จองพร้อมให้รับ', 'เรียน PatronName<br>ItemName พร้อมให้รับที่ GetbookatLocationName ภายในวันที่ getbookDate', '<br>โทร LocationTel');
insert into lib_sendmail (mailid, mailtypeid, locationid, mailfrom, subject, "body", footnote) values (2, 2, 1, 'library@elverix.local', 'แจ้งเตือนทรัพยากรค้างส่ง', 'เรียน PatronName<br>ทรัพยากรต่อไปนี้เกินกำหนดส่ง day วัน:ItemName', '<br>โทร LocationTel');
insert into lib_sendmail (mailid, mailtypeid, locationid, mailfrom, subject, "body", footnote) values (7, 7, 1, 'library@elverix.local', 'แจ้งเตือนค่าปรับค้างจ่าย', 'เรียน PatronName<br>ค่าปรับค้างจ่าย ItemFine บาท สำหรับ:ItemName', '<br>โทร LocationTel');
insert into lib_sendmail (mailid, mailtypeid, locationid, mailfrom, subject, "body", footnote) values (8, 8, 1, 'library@elverix.local', 'แจ้งเตือนทรัพยากรหาย', 'เรียน PatronName<br>โปรดติดต่อห้องสมุดเรื่องทรัพยากรที่แจ้งหาย:ItemName', '<br>โทร LocationTel');
insert into lib_sendmail (mailid, mailtypeid, locationid, mailfrom, subject, "body", footnote) values (10, 10, 1, 'library@elverix.local', 'ยกเลิกการขอยืม', 'เรียน PatronName<br>การขอยืม ItemName ถูกยกเลิก: Note', '<br>โทร LocationTel');

insert into lib_ptuserstatus (statusid, statusthainame, statusengname) select 1, 'ปกติ', 'Normal' from dual where not exists (select 1 from lib_ptuserstatus where statusid = 1);
insert into lib_pttype (pttypeid, pttypenamethai, pttypenameeng, pttypestatus, ptgid) select 1, 'นักศึกษา', 'Student', '1', 2 from dual where not exists (select 1 from lib_pttype where pttypeid = 1);
-- Students may ask for copies held at another branch (the request across branches).
update lib_pttype set borlibflag = 1 where pttypeid = 1;
insert into lib_itemclass (itemclassid, itemclassname, holdflag, spccirtype, cirmaxdaycheckout, grpid) select 1, 'หนังสือ', 1, 0, 30, 0 from dual where not exists (select 1 from lib_itemclass where itemclassid = 1);
insert into lib_itemclass (itemclassid, itemclassname, holdflag, spccirtype, cirmaxdaycheckout, grpid) select 3, 'หนังสือสำรอง', 0, 1, 1, 0 from dual where not exists (select 1 from lib_itemclass where itemclassid = 3);
-- The loan limit (days) of the general class the catalogue defines.
update lib_itemclass set cirmaxdaycheckout = 30, spccirtype = 0 where itemclassid = 1 and cirmaxdaycheckout is null;
insert into lib_collection (collectionid, collectionname, collectioninitial) select 1, 'ทั่วไป', 'GEN' from dual where not exists (select 1 from lib_collection where collectionid = 1);
-- A lost copy of the general collection costs a 50 baht processing fee and its price once.
update lib_collection set feelost = '50', mullost = '1' where collectionid = '1' and feelost is null;
insert into lib_ptdefinition (pttypeid, locationid, finestatus, gracestatus, holdday, requestday, maxbibhold, maxfineblock, maxrfineblock, insurestatus)
  select 1, l.locationid, 1, 0, 3, 3, 3, 100, 100, 0 from (select 1 locationid from dual union all select 2 from dual) l;
insert into lib_ptpolicy (pttypeid, locationid, itemclassid, maxoccup, maxrenewalborrowing, maxdayblock, renewdaybeforedue, cirperiod, cirperiodtype, fine, maxfine, grace, maxfinegrace, maxhold, maxrepeatitemhold, defaultduedate)
  select 1, l.locationid, c.itemclassid, 5, 2, 30, 0, decode(c.itemclassid, 3, 3, 7), decode(c.itemclassid, 3, 1, 0), 5, 100, 0, 0, 3, 1, '0'
  from (select 1 locationid from dual union all select 2 from dual) l, (select 1 itemclassid from dual union all select 2 from dual union all select 3 from dual) c;
insert into lib_itemclassfinetype (itemclassid, locationid, finetype) select c.itemclassid, l.locationid, decode(c.itemclassid, 3, 1, 0) from (select 1 locationid from dual union all select 2 from dual) l, (select 1 itemclassid from dual union all select 2 from dual union all select 3 from dual) c;
insert into lib_checkblock (blockid, locationid, pttypeid, overrideflag)
  select b.n, 1, 1, 1 from (select 1 n from dual union all select 2 from dual union all select 3 from dual union all select 4 from dual union all select 5 from dual union all select 6 from dual) b;

insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear, edition) values ('6001', 'ประวัติศาสตร์ไทย', 'สมศักดิ์ ศรีสยาม', 'tha', 1, 1, 'สำนักพิมพ์ห้องสมุด', '2560', '1');
insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear, edition) values ('6002', 'Introduction to Algorithms', 'Cormen, Thomas H.', 'eng', 1, 1, 'MIT Press', '2552', '3');
insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear, edition) values ('6003', 'Library Science Handbook', 'Jones, Ann', 'eng', 1, 1, 'ALA', '2558', '2');
insert into lib_item (itemid, barcode, bibid, callno, itemclassid, collectionid, itemstatusid, locationid, currentlocationid, controlstatus, price, copy, cirperiodflag, countcheckout)
  select '6001-1', 'CIR0001', '6001', 'DS571 ส45', 1, 1, 1, 1, 1, 1, 350, 1, 0, 0 from dual
  union all select '6001-2', 'CIR0002', '6001', 'DS571 ส45', 1, 1, 1, 1, 1, 1, 350, 2, 0, 0 from dual
  union all select '6002-1', 'CIR0003', '6002', 'QA76.6 C67', 1, 1, 1, 1, 1, 1, 2500, 1, 0, 0 from dual
  union all select '6002-2', 'CIR0004', '6002', 'QA76.6 C67', 3, 1, 1, 1, 1, 1, 2500, 2, 0, 0 from dual
  union all select '6003-1', 'CIR0005', '6003', 'Z665 J66', 1, 1, 1, 1, 1, 1, 900, 1, 0, 0 from dual
  union all select '6003-2', 'CIR0006', '6003', 'Z665 J66', 1, 1, 1, 2, 2, 1, 900, 2, 0, 0 from dual
  union all select '6003-3', 'CIR0007', '6003', 'Z665 J66', 1, 1, 27, 1, 1, 1, 900, 3, 0, 0 from dual
  union all select '6001-3', 'CIR0008', '6001', 'DS571 ส45', 1, 1, 27, 1, 1, 1, 350, 3, 0, 0 from dual;

insert into lib_ptmember (memberid, prefixid, fnamethai, lnamethai, fnameeng, lnameeng, email, mobile) values (1001, 1, 'สมชาย', 'ใจดี', 'Somchai', 'Jaidee', 'somchai@elverix.test', '0810000001');
insert into lib_ptmember (memberid, prefixid, fnamethai, lnamethai, fnameeng, lnameeng, email, mobile) values (1002, 1, 'สมหญิง', 'รักเรียน', 'Somying', 'Rakrian', 'somying@elverix.test', '0810000002');
insert into lib_ptmember (memberid, prefixid, fnamethai, lnamethai, fnameeng, lnameeng, email, mobile) values (1003, 1, 'มานะ', 'หมดอายุ', 'Mana', 'Modayu', '', '0810000003');
insert into lib_ptuser (userid, memberid, barcode, usercode, pttypeid, locationid, userstatus, locked, priority, startdate, expiredate, currentdeposit, ddlocationid)
  select 1001, 1001, 'P1001', 'P1001', 1, 1, 1, 0, 0, '25600101', '25991231', 0, 1 from dual
  union all select 1002, 1002, 'P1002', 'P1002', 1, 1, 1, 0, 0, '25600101', '25991231', 0, 0 from dual
  union all select 1003, 1003, 'P1003', 'P1003', 1, 1, 1, 0, 0, '25600101', '25610101', 0, 0 from dual;

-- Document delivery: students may have up to 5 items delivered, at 20 baht an item, to the central
-- library's delivery point, served every day at 10:00 and 15:00 (day of week 0 = Sunday).
insert into lib_ddpriority (ddlevelid, ddlevelname, ddlevelcolor) select 1, 'ปกติ', 'White' from dual where not exists (select 1 from lib_ddpriority where ddlevelid = 1);
insert into lib_ddprivilege (pttypeid, ddlevelid, maxdelivery) select 1, 1, 5 from dual where not exists (select 1 from lib_ddprivilege where pttypeid = 1);
insert into lib_ddcosttype (ddcosttypeid, ddcosttype, ddcosttyperate, ddcosttypeactive) select 1, 'ต่อรายการ', 20, 1 from dual where not exists (select 1 from lib_ddcosttype where ddcosttypeactive = 1);
insert into lib_ddservicedate (ddlocationid, ddsdayofweek, ddstime)
  select 1, d.n, t.t from (select 0 n from dual union all select 1 from dual union all select 2 from dual union all select 3 from dual
  union all select 4 from dual union all select 5 from dual union all select 6 from dual) d, (select '100000' t from dual union all select '150000' from dual) t
  where not exists (select 1 from lib_ddservicedate where ddlocationid = 1);

-- Resource delivery: the kinds of delivery, the steps of a request and of its items, the request
-- kinds, a delivery point served from location 1 every day at 14:00, a carrier, and one request
-- sent from the web catalogue by P1001 to that point (the program itself makes none): CIR0007 to borrow
-- and pages 1-10 of CIR0008 copied; the catalogue marks both copies requested (status 27).
insert into lib_nddtype (ddtypeid, ddtypenameeng, ddtypenamethai, defaultcost, delivery, file, statusid) values (1, 'File delivery', 'ส่งไฟล์', 0, '0', '1', 1);
insert into lib_nddtype (ddtypeid, ddtypenameeng, ddtypenamethai, defaultcost, delivery, file, statusid) values (2, 'Point delivery', 'ส่งที่จุดบริการ', 0, '1', '0', 1);
insert into lib_nddtype (ddtypeid, ddtypenameeng, ddtypenamethai, defaultcost, delivery, file, statusid) values (3, 'Home delivery', 'ส่งถึงบ้าน', 50, '1', '0', 1);
insert into lib_nddreqprocess (reqprocessid, reqprocess, remarkstatus)
  select 1, 'Order sent', 0 from dual union all select 2, 'Rejected by member', 0 from dual union all select 3, 'Rejected by officer', 0 from dual
  union all select 4, 'Order received', 0 from dual union all select 5, 'Waiting for member approve change', 0 from dual
  union all select 6, 'Waiting for transit', 0 from dual union all select 7, 'Delivered at the point', 0 from dual union all select 8, 'File delivered', 0 from dual
  union all select 9, 'In transit to home', 0 from dual union all select 10, 'Delivered at home', 0 from dual
  union all select 11, 'Waiting for member receive', 0 from dual union all select 12, 'In transit to the point', 0 from dual;
insert into lib_nddprocess (processid, actdetail) select reqprocessid, reqprocess from lib_nddreqprocess;
insert into lib_nddprocess (processid, actdetail) values (13, 'Received at the point');
insert into lib_nddprocess (processid, actdetail) values (14, 'Received at the point');
insert into lib_nddrequesttype (ddreqtypeid, ddreqtype, costrate, maxtotalcost, statusid) values (1, 'ยืมตัวเล่ม', 20, 0, 1);
insert into lib_nddrequesttype (ddreqtypeid, ddreqtype, costrate, maxtotalcost, statusid) values (2, 'สำเนาเอกสาร', 1, 500, 1);
insert into lib_nddlocation (locationid, pointdelflag, filedelflag, homedelflag, mainlibflag, shippingcost, duedateflag) values (1, '1', 1, 1, 1, 50, '0');
insert into lib_nddpoint (pointid, pointname, ddpointid, ddpointname, status, statusid, pointtype) values (1, 'จุดรับหน้าอาคารเรียนรวม', 1, 'จุดรับหน้าอาคารเรียนรวม', 1, 1, 1);
insert into lib_nddpointlink (pointlinkid, locationid, pointid, dayofweek, pointtime)
  select d.n + 1, 1, 1, d.n, '140000' from (select 0 n from dual union all select 1 from dual union all select 2 from dual union all select 3 from dual
  union all select 4 from dual union all select 5 from dual union all select 6 from dual) d;
insert into lib_nddlogisticcomp (logisticcompid, logisticcompname, trackinglink) values (1, 'ไปรษณีย์ไทย', 'http://127.0.0.1/track?code=');
insert into lib_nddrequest (requestid, requestcode, userid, ddtypeid, pointid, pointname, tel, locationid, requeststatus, rqcurrentprocess, requestdate, requesttime, shippingcost, totalcost, paymentstatus)
  values (1, 'RD690001', 1001, 2, 1, 'จุดรับหน้าอาคารเรียนรวม', '0810000001', 1, 1, 1, '25691201', '090000', 0, 30, 0);
insert into lib_nddreqitem (rditemid, requestid, itemid, ddreqtypeid, feeprice, copynum, page, rdcurrentprocess, rdstatus) values (1, 1, '6003-3', 1, 20, 1, null, 1, 1);
insert into lib_nddreqitem (rditemid, requestid, itemid, ddreqtypeid, feeprice, copynum, page, rdcurrentprocess, rdstatus) values (2, 1, '6001-3', 2, 10, 1, '1-10', 1, 1);
