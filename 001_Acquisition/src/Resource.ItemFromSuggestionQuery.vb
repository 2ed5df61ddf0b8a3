' Builds and runs an Oracle query that lists acquisition items which came from patron suggestions,
' then tags each result row with a completeness flag for display. QueryItemFromSuggestion writes
' one of two almost identical SQL texts, chosen by LocalSettings.Default.SysCulture. Each text
' adds optional filters, and the shared helper SqlLiteral quotes the filter values.
' DbExecute.GetRows runs the finished SQL. The method then adds three display columns and checks
' each row's bibliographic fields in a fixed order, recording the first gap it finds.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Data.OleDb
Imports ExcelDataReader
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Partial Public Class Resource
    ''' <summary>
    ''' A filter is skipped when its argument keeps its default: empty for acqbibid, keyword and the
    ''' dates, and "9999" for location, unit policy, cycle, patron and priority. The default
    ''' searchtype of 99 matches no keyword case, so a keyword given without a searchtype of 0 to 3
    ''' is ignored. The result is Nothing on a database error or an exception.
    ''' </summary>
    Public Function QueryItemFromSuggestion(Optional ByVal acqbibid As String = "", Optional searchtype As Integer = 99, Optional keyword As String = "", Optional ByVal locationid As String = "9999", Optional ByVal upid As String = "9999",
                              Optional ByVal cycle As String = "9999", Optional ByVal patronid As String = "9999", Optional dateFrom As String = "", Optional dateTo As String = "", Optional prioid As String = "9999") As DataTable
        Dim dt As New DataTable
        Dim db As New DbExecute
        Try

            ' Only the exact culture "en" takes the English branch, and every other value gets the
            ' Thai text. The two branches must keep the same filters and output column names,
            ' because the row checks below read TITLE, AUTHOR, ISBN, EDITION, YEAR and PUBLISHER
            ' by name.
            If LocalSettings.Default.SysCulture.ToString = "en" Then

                ' Each row is one group of items, and quantity counts the acqitemid values in it.
                ' For example, three items of one bib with the same location, price, unit policy
                ' and patron give one row with quantity 3. If those items have two different
                ' patrons, they give two rows instead.
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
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
                ' These scalar subqueries match the item's unit policy only against a budget with
                ' status 1. Each one expects at most one row, and a policy with no active budget
                ' leaves these columns null.
                strSQL &= " (select u.unitnameeng"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as budgetyear  ,"
                ' nvl puts the English vendor and status names first and falls back to the Thai
                ' names when the English ones are null.
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                ' The suggester's name is read through i.patronid, which is also a GROUP BY
                ' column, so the correlated subquery stays valid after grouping.
                strSQL &= "  (select pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt ,lib_ptuser u WHERE i.patronid = pt.memberid and pt.memberid=u.memberid) as usersuggest"

                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "

                ' The tables are joined with old-style comma syntax, so every join condition sits
                ' in the WHERE clause that follows. Removing one of them would multiply the rows
                ' through a cross join.
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= ",lib_acqsuggestion s"
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"
                ' SqlLiteral wraps each filter value in single quotes, so every one is compared as
                ' a string literal.
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & SqlLiteral(acqbibid)
                End If
                If locationid <> "9999" Then
                    strSQL &= " and i.locationid=" & SqlLiteral(locationid)
                End If
                If patronid <> "9999" Then
                    strSQL &= " and i.patronid=" & SqlLiteral(patronid)
                End If
                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & SqlLiteral(upid)
                End If

                ' The date range applies only when both ends are given. BETWEEN includes both
                ' ends, and the strings go to Oracle exactly as passed.
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and s.sgdate between " & SqlLiteral(dateFrom) & " and " & SqlLiteral(dateTo)
                End If

                If prioid <> "9999" Then

                    strSQL &= " and bib.prioid=" & SqlLiteral(prioid)

                End If

                ' Matching is a case-insensitive substring test on one column. Type 3 always
                ' searches the Thai vendor name first in both branches, even though the English
                ' branch displays the English name. The keyword goes through
                ' objClass.ReTextToInsert rather than SqlLiteral, because it sits inside a literal
                ' already opened by '%.
                If keyword <> "" Then
                    Select Case searchtype
                        Case 0
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 3
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                ' A cycle limits sgdate to the start and end dates of that cycle row. If this is
                ' combined with dateFrom and dateTo, both ranges must hold.
                If cycle <> "9999" Then
                    strSQL &= " and s.sgdate between (select startdate from lib_acqsuggestioncycle where cycid =" & SqlLiteral(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & SqlLiteral(cycle) & ")"
                End If
                ' These fixed conditions come after all optional filters. They drop material type
                ' 2 and keep only items whose origin is 'sg' in any letter case, linked to their
                ' suggestion row through originid.
                strSQL &= " and bib.mattypeid<>2"
                strSQL &= " and lower(i.origin)='sg'"
                strSQL &= " and i.originid=s.sgid"
                ' The GROUP BY list must repeat every non-aggregate SELECT expression exactly,
                ' including the title/author concatenation and the nvl forms. Adding a column to
                ' the SELECT without adding it here makes Oracle reject the query.
                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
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
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "

                ' Rows are sorted by priority weight and then by title.
                strSQL &= "   order by pr.weight ,  bib.title "
            Else

                ' This branch matches the English one, except that it shows Thai unit, suggester
                ' and priority names and reads the Thai process status directly. For the
                ' publisher, nvl puts the Thai vendor name first and falls back to the English
                ' one.
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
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
                strSQL &= " (select u.unitnamethai"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as budgetyear  ,"
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= "  (select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt ,lib_ptuser u WHERE i.patronid = pt.memberid and pt.memberid=u.memberid) as usersuggest"

                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "

                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,lib_acqsuggestion s"
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & SqlLiteral(acqbibid)
                End If
                If locationid <> "9999" Then
                    strSQL &= " and i.locationid=" & SqlLiteral(locationid)
                End If
                If patronid <> "9999" Then
                    strSQL &= " and i.patronid=" & SqlLiteral(patronid)
                End If
                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & SqlLiteral(upid)
                End If

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and s.sgdate between " & SqlLiteral(dateFrom) & " and " & SqlLiteral(dateTo)
                End If

                If prioid <> "9999" Then

                    strSQL &= " and bib.prioid=" & SqlLiteral(prioid)

                End If

                If keyword <> "" Then
                    Select Case searchtype
                        Case 0
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 3
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                If cycle <> "9999" Then
                    strSQL &= " and s.sgdate between (select startdate from lib_acqsuggestioncycle where cycid =" & SqlLiteral(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & SqlLiteral(cycle) & ")"
                End If
                strSQL &= " and bib.mattypeid<>2"
                strSQL &= " and lower(i.origin)='sg'"
                strSQL &= " and i.originid=s.sgid"
                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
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

                ' This grouping expression must match the publisher expression in the Thai SELECT,
                ' with the Thai name first.
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai"

                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= "   order by pr.weight ,  bib.title "

            End If
            ' strSQL holds the finished text for whichever branch ran. GetRows runs it, and any
            ' failure is read from GetError rather than thrown.
            dt = db.GetRows(strSQL)

            ' An empty GetError is the only path that adds columns and returns the table. Any
            ' error text makes the method return Nothing.
            If db.GetError = "" Then
                ' Complete holds a Bitmap icon that is ready for a grid cell. ToolTip holds "Yes"
                ' or "No", and CompleteComment holds the reason for the first failed check.
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                ' complete is shared across loop iterations, and every branch below assigns it, so
                ' no row keeps another row's note.
                Dim complete As String = ""
                With dt
                    ' The checks run in a fixed order, and only the first failure is recorded. A
                    ' row missing both title and ISBN reports only the missing title.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If .Rows(i).Item("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(i).Item("AUTHOR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุชื่อผู้แต่ง"
                        ' Unlike the other fields, ISBN is not trimmed. A value of spaces is
                        ' therefore not empty here and fails the length check that follows
                        ' instead.
                        ElseIf .Rows(i).Item("ISBN").ToString.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุ ISBN"
                        ' Only raw lengths of 10 or 13 pass, so punctuation counts toward the
                        ' length. For example, "978-0-13-110362-7" has 17 characters and is marked
                        ' wrong, while the digits-only form "9780131103627" has 13 and passes.
                        ElseIf .Rows(i).Item("ISBN").ToString.Length <> 0 And .Rows(i).Item("ISBN").ToString.Length <> 10 And .Rows(i).Item("ISBN").ToString.Length <> 13 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ISBN ผิดพลาด"
                        ElseIf .Rows(i).Item("EDITION").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(i).Item("YEAR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf .Rows(i).Item("PUBLISHER").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            complete = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            complete = ""
                        End If
                        .Rows(i)("CompleteComment") = complete
                    Next
                End With
                Return dt

            Else
                ' A database error returns Nothing instead of an empty table, so callers must
                ' check for Nothing before using the result.
                Return Nothing
            End If
        Catch ex As Exception
            ' The warning shows a code built from "06", formId, 46 and 1, followed by the
            ' exception text. No Return follows, so after the message the function ends and gives
            ' the caller Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 46, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    ''' <summary>
    ''' SqlLiteral turns a value into a quoted Oracle string literal and doubles each embedded
    ''' single quote. For example, O'Brien becomes 'O''Brien', and Nothing becomes the empty literal
    ''' ''.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then value = ""
        Return "'" & value.Replace("'", "''") & "'"
    End Function

End Class
