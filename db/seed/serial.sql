-- Serial control (012): the status codes of issues (checkstatus, issuetype, idxfinishstatus), the
-- frequencies of $w, the MARC holdings and article formats its editors check against, the history
-- actions, the built-in holdings worksheet, a vendor and a bindery, and two journals: one without
-- a holding yet, one with a monthly holding whose 2567 issues are partly received, one late.
-- Dates are Buddhist-era yyyyMMdd, as the program writes them.
insert into lib_srlstatus (srlstsid, srlstscolname, srlstsname, srlstsdesc, srlststbname) values
 (28, 'CheckStatus', 'คาดว่าจะได้รับ', 'Expected', 'lib_srlcheckin'),
 (29, 'CheckStatus', 'ได้รับแล้ว', 'Received', 'lib_srlcheckin'),
 (30, 'CheckStatus', 'ยังไม่ได้รับ', 'Not received', 'lib_srlcheckin'),
 (31, 'CheckStatus', 'ทวงแล้ว', 'Claimed', 'lib_srlcheckin'),
 (41, 'CheckStatus', 'ยกเลิก', 'Cancelled', 'lib_srlcheckin'),
 (46, 'CheckStatus', 'ได้รับแล้ว (ยกเลิกเย็บเล่ม)', 'Received (unbound)', 'lib_srlcheckin'),
 (47, 'CheckStatus', 'ส่งเย็บเล่ม', 'Sent to bindery', 'lib_srlcheckin'),
 (48, 'CheckStatus', 'รอเย็บเล่ม', 'Awaiting binding', 'lib_srlcheckin'),
 (49, 'CheckStatus', 'ยกเลิกการทวง', 'Claim cancelled', 'lib_srlcheckin'),
 (57, 'CheckStatus', 'รวมฉบับ', 'Merged', 'lib_srlcheckin'),
 (58, 'CheckStatus', 'ได้รับบริจาค', 'Donated', 'lib_srlcheckin'),
 (59, 'CheckStatus', 'ได้รับจากการแลกเปลี่ยน', 'Exchange', 'lib_srlcheckin'),
 (74, 'CheckStatus', 'สูญหาย', 'Lost', 'lib_srlcheckin'),
 (75, 'CheckStatus', 'ไม่ได้จัดพิมพ์', 'Not published', 'lib_srlcheckin'),
 (76, 'CheckStatus', 'ชำรุด', 'Damaged', 'lib_srlcheckin'),
 (90, 'CheckStatus', 'ถอนออก', 'Withdrawn', 'lib_srlcheckin'),
 (26, 'IssueType', 'ฉบับปกติ', 'Issue', 'lib_srlcheckin'),
 (50, 'IssueType', 'เล่มเย็บ', 'Bound volume', 'lib_srlcheckin'),
 (51, 'IssueType', 'ฉบับตามรูปแบบปัจจุบัน', 'Current pattern issue', 'lib_srlcheckin'),
 (52, 'IssueType', 'ฉบับเพิ่มเติม', 'Added issue', 'lib_srlcheckin'),
 (53, 'IssueType', 'ฉบับพิเศษ', 'Supplement', 'lib_srlcheckin'),
 (54, 'IssueType', 'ดรรชนี', 'Index', 'lib_srlcheckin'),
 (43, 'IdxFinishStatus', 'รอทำดรรชนี', 'Waiting for indexing', 'lib_srlcheckin'),
 (44, 'IdxFinishStatus', 'กำลังทำดรรชนี', 'Indexing', 'lib_srlcheckin'),
 (45, 'IdxFinishStatus', 'ทำดรรชนีเสร็จ', 'Indexed', 'lib_srlcheckin'),
 (56, 'IdxFinishStatus', 'ไม่ทำดรรชนี', 'Not indexed', 'lib_srlcheckin');
-- freqtype is the unit of the interval (1 day, 2 week, 3 month, 4 year) and numday the count of units.
insert into lib_srlfreq (freqid, freqdesc, freqnamestatus, freqtype, numday) values
 ('d', 'Daily', 'รายวัน', '1', '1'),
 ('c', 'Semiweekly', 'สัปดาห์ละ 2 ครั้ง', '1', '3'),
 ('w', 'Weekly', 'รายสัปดาห์', '2', '1'),
 ('e', 'Biweekly', 'รายปักษ์', '2', '2'),
 ('s', 'Semimonthly', 'เดือนละ 2 ครั้ง', '1', '15'),
 ('m', 'Monthly', 'รายเดือน', '3', '1'),
 ('b', 'Bimonthly', 'ราย 2 เดือน', '3', '2'),
 ('q', 'Quarterly', 'ราย 3 เดือน', '3', '3'),
 ('t', 'Three times a year', 'ปีละ 3 ครั้ง', '3', '4'),
 ('f', 'Semiannual', 'ราย 6 เดือน', '3', '6'),
 ('a', 'Annual', 'รายปี', '4', '1'),
 ('g', 'Biennial', 'ราย 2 ปี', '4', '2'),
 ('h', 'Triennial', 'ราย 3 ปี', '4', '3'),
 ('k', 'Continuously updated', 'ปรับปรุงต่อเนื่อง', '1', '1'),
 ('x', 'Completely irregular', 'ไม่กำหนดออก', '3', '1');
-- MARC 21 holdings: the fields the holdings editor offers.
insert into lib_srltag (tagid, tagname, repeatable, description) values
 ('008', 'Fixed-Length Data Elements', '0', 'ข้อมูลความยาวคงที่'),
 ('852', 'Location', '1', 'สถานที่จัดเก็บ'),
 ('853', 'Captions and Pattern - Basic Bibliographic Unit', '1', 'ป้ายระบุและรูปแบบการออก ฉบับปกติ'),
 ('854', 'Captions and Pattern - Supplementary Material', '1', 'ป้ายระบุและรูปแบบการออก ฉบับพิเศษ'),
 ('855', 'Captions and Pattern - Indexes', '1', 'ป้ายระบุและรูปแบบการออก ดรรชนี'),
 ('863', 'Enumeration and Chronology - Basic Bibliographic Unit', '1', 'เลขฉบับและช่วงเวลา ฉบับปกติ'),
 ('864', 'Enumeration and Chronology - Supplementary Material', '1', 'เลขฉบับและช่วงเวลา ฉบับพิเศษ'),
 ('865', 'Enumeration and Chronology - Indexes', '1', 'เลขฉบับและช่วงเวลา ดรรชนี'),
 ('866', 'Textual Holdings - Basic Bibliographic Unit', '1', 'ข้อความแสดงการมี ฉบับปกติ');
insert into lib_srlsubfield (tagid, subfield, repeatable, description)
 select t.tagid, s.code, s.rep, s.descr from (select '853' tagid from dual union all select '854' from dual union all select '855' from dual) t,
 (select '8' code, '0' rep, 'Field link and sequence number' descr from dual union all
  select 'a', '0', 'First level of enumeration' from dual union all select 'b', '0', 'Second level of enumeration' from dual union all
  select 'c', '0', 'Third level of enumeration' from dual union all select 'd', '0', 'Fourth level of enumeration' from dual union all
  select 'e', '0', 'Fifth level of enumeration' from dual union all select 'f', '0', 'Sixth level of enumeration' from dual union all
  select 'g', '0', 'Alternative numbering scheme, first level' from dual union all select 'h', '0', 'Alternative numbering scheme, second level' from dual union all
  select 'i', '0', 'First level of chronology' from dual union all select 'j', '0', 'Second level of chronology' from dual union all
  select 'k', '0', 'Third level of chronology' from dual union all select 'l', '0', 'Fourth level of chronology' from dual union all
  select 'm', '0', 'Alternative numbering scheme, chronology' from dual union all select 'n', '0', 'Pattern note' from dual union all
  select 'p', '0', 'Number of pieces per issuance' from dual union all select 't', '0', 'Copy' from dual union all
  select 'u', '1', 'Bibliographic units per next higher level' from dual union all select 'v', '1', 'Numbering continuity' from dual union all
  select 'w', '0', 'Frequency' from dual union all select 'x', '0', 'Calendar change' from dual union all
  select 'y', '1', 'Regularity pattern' from dual union all select 'z', '1', 'Public note' from dual) s;
insert into lib_srlsubfield (tagid, subfield, repeatable, description)
 select t.tagid, s.code, s.rep, s.descr from (select '863' tagid from dual union all select '864' from dual union all select '865' from dual) t,
 (select '8' code, '0' rep, 'Field link and sequence number' descr from dual union all
  select 'a', '0', 'First level of enumeration' from dual union all select 'b', '0', 'Second level of enumeration' from dual union all
  select 'c', '0', 'Third level of enumeration' from dual union all select 'd', '0', 'Fourth level of enumeration' from dual union all
  select 'e', '0', 'Fifth level of enumeration' from dual union all select 'f', '0', 'Sixth level of enumeration' from dual union all
  select 'i', '0', 'First level of chronology' from dual union all select 'j', '0', 'Second level of chronology' from dual union all
  select 'k', '0', 'Third level of chronology' from dual union all select 'l', '0', 'Fourth level of chronology' from dual union all
  select 'p', '0', 'Piece designation' from dual union all select 'z', '1', 'Public note' from dual) s;
insert into lib_srlsubfield (tagid, subfield, repeatable, description) values
 ('852', 'a', '0', 'Location'), ('852', 'b', '1', 'Sublocation or collection'), ('852', 'h', '0', 'Classification part'),
 ('852', 'z', '1', 'Public note'), ('866', '8', '0', 'Field link and sequence number'), ('866', 'a', '0', 'Textual holdings'), ('866', 'z', '1', 'Public note');
insert into lib_srlindicator (tagid, indicatorno, indicatorcode, description) values
 ('853', '1', '2', 'May be compressed'), ('853', '1', '3', 'Cannot compress or expand'),
 ('853', '2', '0', 'Captions verified; all levels present'), ('853', '2', '1', 'Captions verified; all levels may not be present'),
 ('853', '2', '2', 'Captions unverified; all levels present'), ('853', '2', '3', 'Captions unverified; all levels may not be present'),
 ('854', '1', '2', 'May be compressed'), ('854', '1', '3', 'Cannot compress or expand'), ('854', '2', '0', 'Captions verified; all levels present'),
 ('855', '1', '2', 'May be compressed'), ('855', '1', '3', 'Cannot compress or expand'), ('855', '2', '0', 'Captions verified; all levels present'),
 ('863', '1', '3', 'Holdings level 3'), ('863', '1', '4', 'Holdings level 4'), ('863', '1', '5', 'Holdings level 4 with piece designation'),
 ('863', '2', '0', 'Compressed'), ('863', '2', '1', 'Uncompressed'), ('863', '2', '2', 'Compressed, use textual display'),
 ('863', '2', '3', 'Item(s) not published'), ('863', '2', '4', 'Uncompressed, use textual display'),
 ('852', '1', '0', 'Library of Congress classification'), ('852', '1', '1', 'Dewey Decimal classification'), ('852', '1', '8', 'Other scheme');
-- The article (journal index) format.
insert into lib_srljtag (tagid, tagname, repeatable, description) values
 ('100', 'Main Entry - Personal Name', '0', 'ผู้แต่ง'), ('245', 'Title Statement', '0', 'ชื่อบทความ'),
 ('246', 'Varying Form of Title', '1', 'ชื่อเรื่องอื่น'), ('520', 'Summary', '1', 'สาระสังเขป'),
 ('650', 'Subject Added Entry - Topical Term', '1', 'หัวเรื่อง'), ('653', 'Index Term - Uncontrolled', '1', 'คำสำคัญ'),
 ('700', 'Added Entry - Personal Name', '1', 'ผู้แต่งร่วม'), ('773', 'Host Item Entry', '0', 'แหล่งที่มา'),
 ('856', 'Electronic Location and Access', '1', 'ที่อยู่อิเล็กทรอนิกส์');
insert into lib_srljsubfield (tagid, subfield, repeatable, description) values
 ('100', 'a', '0', 'Personal name'), ('100', 'd', '0', 'Dates'), ('100', 'e', '1', 'Relator term'),
 ('245', 'a', '0', 'Title'), ('245', 'b', '0', 'Remainder of title'), ('245', 'c', '0', 'Statement of responsibility'),
 ('245', 'n', '1', 'Number of part'), ('245', 'p', '1', 'Name of part'), ('246', 'a', '0', 'Title'),
 ('520', 'a', '0', 'Summary'), ('650', 'a', '0', 'Topical term'), ('650', 'x', '1', 'General subdivision'),
 ('650', 'y', '1', 'Chronological subdivision'), ('650', 'z', '1', 'Geographic subdivision'), ('653', 'a', '1', 'Uncontrolled term'),
 ('700', 'a', '0', 'Personal name'), ('700', 'e', '1', 'Relator term'), ('773', 't', '0', 'Title'), ('773', 'g', '1', 'Related parts'),
 ('773', 'x', '0', 'ISSN'), ('773', 'd', '0', 'Place, publisher and date'), ('856', 'u', '1', 'URI'), ('856', 'z', '1', 'Public note');
insert into lib_srljindicator (tagid, indicatorno, indicatorcode, description) values
 ('100', '1', '0', 'Forename'), ('100', '1', '1', 'Surname'), ('100', '1', '3', 'Family name'),
 ('245', '1', '0', 'No added entry'), ('245', '1', '1', 'Added entry'), ('245', '2', '0', 'No nonfiling characters'),
 ('650', '2', '0', 'Library of Congress Subject Headings'), ('650', '2', '4', 'Source not specified'), ('650', '2', '7', 'Source in $2'),
 ('700', '1', '0', 'Forename'), ('700', '1', '1', 'Surname'), ('773', '1', '0', 'Display note'), ('773', '1', '1', 'Do not display note');
insert into lib_cataction (catactid, catactdesc) values
 ('12', 'สร้างระเบียน MARC Holdings'), ('13', 'แก้ไขระเบียน MARC Holdings'), ('17', 'ลบบทความ/สารสังเขปบทความ'),
 ('18', 'ลงทะเบียนวารสาร'), ('19', 'ยกเลิกฉบับวารสาร'), ('21', 'ต่ออายุวารสาร'), ('22', 'ยกเลิกการทวงวารสาร'),
 ('25', 'สร้างรายการฉบับที่คาดว่าจะได้รับ'), ('31', 'ลบระเบียน MARC Holdings');
-- The built-in holdings worksheet (lib_initemplate type 2): 008 and a monthly pattern.
insert into lib_initemplate (type, subtype, tagid, indicator1, indicator2, subfield, "require") values
 ('2', '201', '008', '', '', '##', '1'),
 ('2', '201', '853', '2', '0', '$81 $av. $bno. $u12 $vr $i(year) $j(month) $wm', '1');
insert into lib_acqvendor (vdid, vdcode, vdnameth, vdnameeng, vdmail, vdcontactlang, vendorflag, status) values
 (5, 'V005', 'บริษัท วารสารไทย จำกัด', 'Thai Journals Co., Ltd.', 'orders@thaijournals.example', 'tha', 1, 1);
-- Where a copy came from, as the serial item screen lists it.
insert into lib_itemsource (itemsourceid, description) values (1, 'ซื้อ'), (2, 'บอกรับ'), (3, 'อภินันทนาการ'), (4, 'แลกเปลี่ยน');
-- The claim letter of the central library in Thai and English, and the claims' sender address.
insert into lib_srlclaimmessage (cdid, locationid, acqtype, language, subject, receiver, message1, sender, jobposition) values
 (1, 1, 'บอกรับ', 'tha', 'เรื่อง ขอทวงวารสารที่ยังไม่ได้รับ', 'เรียน', 'ห้องสมุดยังไม่ได้รับวารสารตามรายการข้างล่างนี้_จึงเรียนมาเพื่อโปรดจัดส่งด้วย จะขอบคุณยิ่ง', 'หัวหน้างานวารสาร', 'บรรณารักษ์'),
 (2, 1, 'บอกรับ', 'eng', 'Claim for issues not received', 'Dear', 'The library has not received the issues listed below._Please send them at your earliest convenience.', 'Head of Serials', 'Librarian');
insert into lib_parameter (`key`, value) values ('srlclaim', 'serials@library.example');
insert into lib_srlbindingvendor (bvdid, bvdname, bvdaddr, bvdprovid, bvdpostcode, bvdtel, bvdemail, bvdcontactname) values
 ('1', 'ร้านเย็บเล่มสยาม', '12 ถนนพระราม 1', '10', '10330', '02-111-2222', 'bind@siam.example', 'คุณสมชาย');
-- Two journals (material type 2) with their ISSN and title index entries.
insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear) values
 ('7001', 'วารสารห้องสมุด', 'สมาคมห้องสมุดแห่งประเทศไทย', 'tha', 1, 2, 'สมาคมห้องสมุดแห่งประเทศไทย', 2550),
 ('7002', 'Journal of Library Science', 'Library Science Society', 'eng', 1, 2, 'LSS Press', 2540);
insert into lib_bibisbn (bibid, isbnissn, normalisbnissn, tagid) values
 ('7001', '0125-1234', '01251234', '022'), ('7002', '1234-5679', '12345679', '022');
insert into lib_ititle (indexid, numbersort, phrasesort, phrasedisplay, keyword) values
 (7001, '', 'วารสารห้องสมุด', 'วารสารห้องสมุด', 'วารสารห้องสมุด'),
 (7002, '', 'journal of library science', 'Journal of Library Science', 'journal of library science');
insert into lib_ptitle (postid, indexid, bibid, tagid) values (7001, 7001, '7001', '245'), (7002, 7002, '7002', '245');
-- The monthly holding of 7002 at the central library: 12 issues of 2567 (v.12), January to March
-- received, April late, the rest expected.
insert into lib_srlmarcholding (holdingid, bibid, leader, vdid, locationid, indexingflag, numofyear, unitofbind, binddelay,
  claimintervel, reclaimintervel, maximumclaim, editmanualflag, delflag, freqid, enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6,
  chrolev1, chrolev2, chrolev3, chrolev4, expectdate, startpur, enum1datatype, enum2datatype)
 values ('h00000001', '7002', '00000ny   2200000   4500', 5, 1, '1', 1, 6, 30, 30, 15, 3, 0, 0, 'm', '12', '1', '0', '0', '0', '0',
  '2024', '01', '0', '0', '25670115', '25670115,1', 1, 1);
insert into lib_srltaglist (holdingid, tagid, indicator1, indicator2, subfield, linenumber) values
 ('h00000001', '008', '', '', concat('6701154p    0   4001uueng0670115', chr(30)), 1),
 ('h00000001', '853', '2', '0', concat(chr(31), '81 ', chr(31), 'av. ', chr(31), 'bno. ', chr(31), 'u12 ', chr(31), 'vr ', chr(31), 'i(year) ', chr(31), 'j(month) ', chr(31), 'wm', chr(30)), 2);
insert into lib_srlcheckin (checkinid, holdingid, itemid, expectdate, receivedate, prevstatusdate, issuetype, checkstatus, idxfinishstatus, tagline,
  enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, enumalt1, enumalt2, chrolev1, chrolev2, chrolev3, chrolev4, chroalt, note, groupbind, orderno) values
 (1, 'h00000001', '', '25670115', '25670118', '28,25670115', 26, 29, 43, 2, '12', '1', '0', '0', '0', '0', '0', '0', '2024', '01', '0', '0', '0', '', 1, 1),
 (2, 'h00000001', '', '25670215', '25670220', '28,25670215', 26, 29, 43, 2, '12', '2', '0', '0', '0', '0', '0', '0', '2024', '02', '0', '0', '0', '', 1, 2),
 (3, 'h00000001', '', '25670315', '25670316', '28,25670315', 26, 29, 43, 2, '12', '3', '0', '0', '0', '0', '0', '0', '2024', '03', '0', '0', '0', '', 1, 3),
 (4, 'h00000001', '', '25670415', '', '', 26, 30, 43, 2, '12', '4', '0', '0', '0', '0', '0', '0', '2024', '04', '0', '0', '0', '', 1, 4),
 (5, 'h00000001', '', '25670515', '', '', 26, 28, 43, 2, '12', '5', '0', '0', '0', '0', '0', '0', '2024', '05', '0', '0', '0', '', 1, 5),
 (6, 'h00000001', '', '25670615', '', '', 26, 30, 43, 2, '12', '6', '0', '0', '0', '0', '0', '0', '2024', '06', '0', '0', '0', '', 1, 6),
 (7, 'h00000001', '', '25670715', '', '', 26, 28, 43, 2, '12', '7', '0', '0', '0', '0', '0', '0', '2024', '07', '0', '0', '0', '', 2, 7),
 (8, 'h00000001', '', '25670815', '', '', 26, 28, 43, 2, '12', '8', '0', '0', '0', '0', '0', '0', '2024', '08', '0', '0', '0', '', 2, 8),
 (9, 'h00000001', '', '25670915', '', '', 26, 28, 43, 2, '12', '9', '0', '0', '0', '0', '0', '0', '2024', '09', '0', '0', '0', '', 2, 9),
 (10, 'h00000001', '', '25671015', '', '', 26, 28, 43, 2, '12', '10', '0', '0', '0', '0', '0', '0', '2024', '10', '0', '0', '0', '', 2, 10),
 (11, 'h00000001', '', '25671115', '', '', 26, 28, 43, 2, '12', '11', '0', '0', '0', '0', '0', '0', '2024', '11', '0', '0', '0', '', 2, 11),
 (12, 'h00000001', '', '25671215', '', '', 26, 28, 43, 2, '12', '12', '0', '0', '0', '0', '0', '0', '2024', '12', '0', '0', '0', '', 2, 12);
insert into lib_srlcheckinitem (checkinid, itemid, jmarcid) values (1, '', ''), (2, '', ''), (3, '', '');
-- A quarterly journal at the central library, bound two issues to a volume as soon as both are in
-- and not indexed: its first quarter of 2567 is received, the second awaited.
insert into lib_bibinfo (bibid, title, author, lang, bibstatusid, mattypeid, publisher, pubbeyear) values
 ('7003', 'วารสารวิทยาศาสตร์ไทย', 'สมาคมวิทยาศาสตร์แห่งประเทศไทย', 'tha', 1, 2, 'สมาคมวิทยาศาสตร์แห่งประเทศไทย', 2530);
insert into lib_bibisbn (bibid, isbnissn, normalisbnissn, tagid) values ('7003', '0857-7099', '08577099', '022');
insert into lib_srlmarcholding (holdingid, bibid, leader, vdid, locationid, indexingflag, numofyear, unitofbind, binddelay,
  claimintervel, reclaimintervel, maximumclaim, editmanualflag, delflag, freqid, enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6,
  chrolev1, chrolev2, chrolev3, chrolev4, expectdate, startpur, enum1datatype, enum2datatype)
 values ('h00000003', '7003', '00000ny   2200000   4500', 5, 1, '0', 1, 2, 0, 30, 15, 3, 0, 0, 'q', '40', '1', '0', '0', '0', '0',
  '2567', '0', '0', '0', '25670101', '25670101,101', 1, 1);
insert into lib_srltaglist (holdingid, tagid, indicator1, indicator2, subfield, linenumber) values
 ('h00000003', '008', '', '', concat('6701014q    0   4001uutha0670101', chr(30)), 1),
 ('h00000003', '853', '2', '0', concat(chr(31), '81 ', chr(31), 'aปีที่ ', chr(31), 'bฉบับที่ ', chr(31), 'u4 ', chr(31), 'vr ', chr(31), 'i(year) ', chr(31), 'wq', chr(30)), 2);
insert into lib_srlcheckin (checkinid, holdingid, itemid, expectdate, receivedate, prevstatusdate, issuetype, checkstatus, idxfinishstatus, tagline,
  enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, enumalt1, enumalt2, chrolev1, chrolev2, chrolev3, chrolev4, chroalt, note, groupbind, orderno) values
 (101, 'h00000003', '', '25670101', '25670105', '28,25670101', 26, 29, 56, 2, '40', '1', '0', '0', '0', '0', '0', '0', '2567', '0', '0', '0', '0', '', 1, 1),
 (102, 'h00000003', '', '25670401', '', '', 26, 28, 56, 2, '40', '2', '0', '0', '0', '0', '0', '0', '2567', '0', '0', '0', '0', '', 1, 2),
 (103, 'h00000003', '', '25670701', '', '', 26, 28, 56, 2, '40', '3', '0', '0', '0', '0', '0', '0', '2567', '0', '0', '0', '0', '', 2, 3),
 (104, 'h00000003', '', '25671001', '', '', 26, 28, 56, 2, '40', '4', '0', '0', '0', '0', '0', '0', '2567', '0', '0', '0', '0', '', 2, 4);
insert into lib_srlcheckinitem (checkinid, itemid, jmarcid) values (101, '', '');
