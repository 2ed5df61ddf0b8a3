' Builds and runs a filtered query for acquisition items, then marks each returned row as complete
' or incomplete for display. QueryAcqItembyItem assembles Oracle-style SQL text in the class-level
' field strSQL. It picks English or Thai display columns from the system culture and adds one
' condition for each filter not left at its sentinel, then passes the text to DbExecute.GetRows.
' Every numeric filter value goes through ToIdList first, so a non-numeric value throws before any
' query is sent and ends in the method's Catch. The returned table gets three added columns that
' describe how complete each row's data is.
Imports NORVILORLib
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Partial Public Class Resource

    ''' <summary>
    ''' Returns Nothing both when the database layer reports an error and when an exception is
    ''' caught, so callers must check for Nothing before using the table. The string "9999" on
    ''' status, location, upid, cycle, user and prioid means no filter, and an empty keyword means
    ''' no text filter; an id of exactly 9999 therefore cannot be used as a filter value. type
    ''' selects the searched column only when keyword is non-empty.
    ''' </summary>
    Public Function QueryAcqItembyItem(ByVal status As String, ByVal acqbibid As String, Optional ByVal type As Integer = 0, _
                                  Optional ByVal keyword As String = "", _
                                  Optional ByVal location As String = "9999", _
                                  Optional ByVal upid As String = "9999", _
                                  Optional ByVal cycle As String = "9999", _
                                  Optional ByVal user As String = "9999", _
                                  Optional ByVal dateFrom As String = "", _
                                  Optional ByVal dateTo As String = "", _
                                  Optional ByVal prioid As String = "9999") As DataTable
        Dim Data As New DataTable
        Dim objExc As New BelsaVik.Database.DbExecute
        Try
            ' Both branches build the same joins, filters, grouping and ordering with the same
            ' result column names, and differ only in which language's name columns are shown. A
            ' change to one branch must be repeated in the other, or the columns read after the
            ' query will differ by culture.
            If (BelsaVik.LocalSettings.Default.SysCulture.ToString = "en") Then
                strSQL = "select bib.acqbibid,i.acqitemid," ' 11/12/2019 add i.acqitemid
                ' Because i.acqitemid is also in the GROUP BY, each output row holds a single item
                ' id, and quantity counts the joined rows for that one item.
                strSQL &= " count(i.acqitemid) as quantity," ' 11/12/2019 add count(i.acqitemid)
                strSQL &= " i.locationid,"

                ' itemtitle joins title and author with ' / ', e.g. title 'Data' and author 'Lee'
                ' give 'Data / Lee'; Oracle's || treats a null operand as empty, so a missing
                ' author yields 'Data / '.
                strSQL &= " bib.title"
                strSQL &= " ||' / '" '17/11/2020
                strSQL &= "  || bib.author as itemtitle,"

                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                ' Each scalar subquery here is correlated on i.upid and keeps only budgets with
                ' status 1. Each must find at most one row per upid, or the database rejects the
                ' whole query; with no matching active budget, the column is null.
                strSQL &= " (select u.unitnameeng" '01/10/2021
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1" '10/10/2022
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ," '10/10/2022

                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"

                ' Names prefer the English column and fall back to the Thai one when it is null,
                ' while the aliases match the Thai branch so later code reads one set of column
                ' names.
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                ' The suggesting member's display name is found through i.patronid; if no member,
                ' prefix and user row all match, usersuggest is null and the item row is still
                ' returned.
                strSQL &= "  (select p.prefixabbnameeng || '' || pt.fnameeng || ' ' || pt.lnameeng from  "
                strSQL &= " lib_ptmember pt,lib_prefix p,lib_ptuser u"
                strSQL &= " where i.patronid = pt.memberid and u.memberid=pt.memberid and pt.prefixid=p.prefixid) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,i.patronid " '25/08/2022
                strSQL &= " ,pr.weight " '25/08/2022

                ' Tables are joined in the WHERE clause, so an item whose bib, vendor, process
                ' status or priority row is missing is left out of the result entirely.
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= ",lib_acqprio pr" '06/09/2022


                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid" '06/09/2022


                ' status is the only filter placed inside IN (...), so it accepts a
                ' comma-separated list such as '1,3'; ToIdList turns it into plain integers before
                ' it is concatenated.
                If status <> "9999" Then strSQL &= " and i.processid    in (" & ToIdList(status) & ")" '06/10/2021
                If location <> "9999" Then strSQL &= " and i.locationid=" & ToIdList(location) '16/06/2022
                If upid <> "9999" Then strSQL &= " and i.upid=" & ToIdList(upid) '16/06/2022

                If prioid <> "9999" Then strSQL &= " and bib.prioid=" & ToIdList(prioid) '06/09/2022

                ' The keyword is matched case-insensitively as a substring anywhere in the chosen
                ' column, after passing through ReTextToInsert; a type outside 0 to 3 adds no text
                ' condition at all, even when a keyword is given.
                If keyword <> "" Then '27/06/2022
                    Select Case type
                        Case 0  ' title
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1  ' author
                            strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2  ' isbn / issn

                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 3  ' publisher
                            ' The publisher search prefers the Thai vendor name even in this
                            ' branch, where the displayed publisher prefers English, so a vendor
                            ' with both names is matched on its Thai name.
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                If cycle <> "9999" Then
                    ' Keeps items with a creation-history entry whose createdate falls inclusively
                    ' between the selected cycle's startdate and enddate; if the cycle id matches
                    ' no row, both bounds are null and no item passes.
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & ToIdList(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & ToIdList(cycle) & "))" '16/06/2022
                End If

                If user <> "9999" Then strSQL &= " and i.patronid = " & ToIdList(user) ' 16/06/2022

                ' Material type 2 is excluded regardless of the other filters.
                strSQL &= " and bib.mattypeid<>2"
                ' The GROUP BY must repeat every non-aggregated select expression exactly,
                ' including the concatenated title and the nvl() forms. i.upid and i.patronid must
                ' stay here because the scalar subqueries above are correlated on them.
                strSQL &= " group by bib.acqbibid,i.acqitemid," '11/12/2019
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '" '17/11/2020
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,i.patronid " '06/09/2022
                strSQL &= " ,pr.weight " '06/09/2022
                ' Rows sort by priority weight first, then by title within the same weight.
                strSQL &= "   order by pr.weight ,  bib.title "
            Else
                ' Mirrors the English branch but shows Thai unit, process, priority and member
                ' names, and prefers the Thai vendor name for publisher.
                strSQL = "select bib.acqbibid,i.acqitemid," ' 11/12/2019 add i.acqitemid
                strSQL &= " count(i.acqitemid) as quantity," ' 11/12/2019 add count(i.acqitemid)
                strSQL &= " i.locationid,"

                strSQL &= " bib.title"
                strSQL &= " ||' / '" '17/11/2020
                strSQL &= "  || bib.author as itemtitle,"

                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                strSQL &= " (select u.unitnamethai" '01/10/2021
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1" '10/10/2022
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ," '10/10/2022

                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"

                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= "  (select p.prefixabbnamethai || '' || pt.fnamethai || ' ' || pt.lnamethai from  "
                strSQL &= " lib_ptmember pt,lib_prefix p,lib_ptuser u"
                strSQL &= " where i.patronid = pt.memberid and u.memberid=pt.memberid and pt.prefixid=p.prefixid) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid " '25/08/2022
                strSQL &= " ,pr.weight " '25/08/2022
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= ",lib_acqprio pr" '06/09/2022
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid" '06/09/2022


                If status <> "9999" Then strSQL &= " and i.processid    in (" & ToIdList(status) & ")" '06/10/2021
                If location <> "9999" Then strSQL &= " and i.locationid=" & ToIdList(location) '16/06/2022
                If upid <> "9999" Then strSQL &= " and i.upid=" & ToIdList(upid) '16/06/2022
                If prioid <> "9999" Then strSQL &= " and bib.prioid=" & ToIdList(prioid) '06/09/2022


                If keyword <> "" Then '27/06/2022
                    Select Case type
                        Case 0  ' title
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1  ' author
                            strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2  ' isbn / issn
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 3  ' publisher
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                If cycle <> "9999" Then
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & ToIdList(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & ToIdList(cycle) & "))" '16/06/2022
                End If
                If user <> "9999" Then strSQL &= " and i.patronid = " & ToIdList(user) ' 16/06/2022
                strSQL &= " and bib.mattypeid<>2"
                strSQL &= " group by bib.acqbibid,i.acqitemid," '11/12/2019
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '" '17/11/2020
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid " '06/09/2022
                strSQL &= " ,pr.weight " '06/09/2022
                strSQL &= "   order by pr.weight ,  bib.title "
            End If

            ' GetRows reports failure through GetError rather than by throwing, so the error text
            ' is checked before the returned table is used.
            Data = objExc.GetRows(strSQL)
            If objExc.GetError = "" Then

                'สร้าง columns เตรียมไว้
                '-- Complete
                Data.Columns.Add("Complete", GetType(Bitmap))
                '-- ToolTip
                Data.Columns.Add("ToolTip", GetType(String))
                'Complete comment
                Data.Columns.Add("CompleteComment", GetType(String))

                ' strReason is reassigned in every branch of the checks below, so a reason from
                ' one row never carries into the next.
                Dim strReason As String = ""
                'วนลูป ตรวจสอบความสมบูรณ์ของข้อมูล
                With Data
                    ' Checks run in a fixed order, and only the first failing field is recorded
                    ' for each row: a row missing both author and year is marked only as missing
                    ' the author. Upper-case column names still match here, because DataTable name
                    ' lookup falls back to a case-insensitive match.
                    For idx As Integer = 0 To .Rows.Count - 1
                        'ตรวจสอบความสมบูรณ์ของข้อมูล
                        If .Rows(idx)("TITLE").ToString.Trim.Length = 0 Then ' ชื่อเรื่อง
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(idx)("AUTHOR").ToString.Trim.Length = 0 Then 'ชื่อผู้แต่ง
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุชื่อผู้แต่ง"
                        ' The ISBN checks do not trim, so a value made only of spaces passes the
                        ' empty test and is then judged by its raw length.
                        ElseIf .Rows(idx)("ISBN").ToString.Length = 0 Then ' ISBN
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุ ISBN"
                        ' Only lengths 10 and 13 pass, and the characters are not checked:
                        ' '0123456789' passes, while '978-0123456789' (14 characters with its
                        ' hyphen) fails here.
                        ElseIf .Rows(idx)("ISBN").ToString.Length <> 0 And Not .Rows(idx)("ISBN").ToString.Length = 10 And Not .Rows(idx)("ISBN").ToString.Length = 13 Then
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ISBN ผิดพลาด"
                        ElseIf .Rows(idx)("EDITION").ToString.Trim.Length = 0 Then ' ครั้งที่พิมพ์
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(idx)("YEAR").ToString.Trim.Length = 0 Then ' ปีที่พิมพ์
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf .Rows(idx)("PUBLISHER").ToString.Trim.Length = 0 Then ' สำนักพิมพ์
                            .Rows(idx)("Complete") = My.Resources.Incomplete16
                            .Rows(idx)("ToolTip") = "No"
                            strReason = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            ' Only a row that passes every check gets the Complete16 image, the
                            ' tooltip "Yes" and an empty reason.
                            .Rows(idx)("Complete") = My.Resources.Complete16
                            .Rows(idx)("ToolTip") = "Yes"
                            strReason = ""
                        End If
                        'เพิ่ม column สำหรับเก็บค่า "สาเหตุความไม่สมบูรณ์ของข้อมูล"
                        .Rows(idx)("CompleteComment") = strReason
                    Next
                End With
                'จบส่วนสำหรับเตรียม alert complete info

                Return Data
            Else
                ' A database error reported through GetError yields Nothing with no message shown;
                ' only exceptions reach the message box below.
                Return Nothing
            End If
        Catch ex As Exception
            ' The caption joins a fixed prefix, formId and fixed numbers. After the box closes,
            ' the function reaches its end without a Return and so returns Nothing; this is also
            ' the path for FormatException or OverflowException thrown by ToIdList.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 49, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Normalises a comma-separated id list by parsing each part as a Long with the invariant
    ''' culture and joining the parts again: ' 3,007' becomes '3,7', because surrounding spaces and
    ''' leading zeros are dropped. A non-numeric or empty part, including an empty input, throws
    ''' FormatException, and a value beyond the Long range throws OverflowException. As a result,
    ''' only digits, an optional minus sign and commas reach the SQL text.
    ''' </summary>
    Private Function ToIdList(ByVal value As String) As String
        Dim parts As String() = value.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = Long.Parse(parts(i), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", parts)
    End Function

End Class
