' Builds and runs an Oracle-style query that lists confirmed, unmerged acquisition suggestions
' with a given status, narrowed by optional filters, then marks each returned row as complete or
' incomplete for display. QuerySuggestion assembles the SQL text in the strSQL member and picks
' English or Thai display columns from the local culture setting. Numeric filter values pass
' through ToSqlNumber or ToSqlNumberList, so only parsed integers are written into the SQL. After
' DbExecute returns the rows, three extra columns are appended and filled by a fixed series of
' field checks. Any failure is reported in a message box, and the method still returns a table.
Imports System.Data.OleDb
Imports BelsaVik.Database
Imports Acquisition.ValueList

Partial Public Class Resource

    ''' <summary>
    ''' Parses the text as a 64-bit integer with the invariant culture and writes it back out, so
    ''' the SQL receives only digits and an optional minus sign. Surrounding spaces are dropped and
    ''' a leading plus disappears, e.g. " +42 " becomes "42". Empty, non-numeric or out-of-range
    ''' text throws, and Nothing fails on Trim; inside QuerySuggestion those exceptions land in its
    ''' Catch.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        Return Long.Parse(value.Trim(), Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Splits on commas and normalizes every piece through ToSqlNumber, e.g. "3, 5,8" becomes
    ''' "3,5,8" for an IN list. An empty piece, as in "3,,5" or a trailing comma, makes the whole
    ''' call throw.
    ''' </summary>
    Private Shared Function ToSqlNumberList(ByVal values As String) As String
        Return String.Join(",", Array.ConvertAll(values.Split(","c), New Converter(Of String, String)(AddressOf ToSqlNumber)))
    End Function


    ''' <summary>
    ''' Filter parameters use sentinel defaults meaning no filter: "9999" for location, upid, cycle,
    ''' user and prioid, and an empty string for sgid, keyword and the dates. The keyword only
    ''' applies when type is 0 to 3, so the default 99 ignores it. Returns the table even on
    ''' failure; it is empty if the error came before the rows were fetched.
    ''' </summary>
    Public Function QuerySuggestion(ByVal status As String, Optional ByVal sgid As String = "", Optional ByVal type As Integer = 99, _
                   Optional ByVal keyword As String = "", Optional ByVal location As String = "9999", _
                   Optional ByVal upid As String = "9999", Optional ByVal cycle As String = "9999", _
                   Optional ByVal user As String = "9999", Optional ByVal dateFrom As String = "", Optional ByVal dateTo As String = "", _
                   Optional ByVal prioid As String = "9999", Optional ByVal order As acqSort = acqSort.Defaultvalue) As DataTable
        ' Created up front so the Catch path can still return a table named "Suggestion" with no
        ' rows.
        Dim dt As New DataTable("Suggestion")
        Dim dl As New DbExecute
        Try
            ' Both branches build the same shape of query. The English one prefers English name
            ' columns and falls back to Thai with nvl, while the other prefers Thai. Any change to
            ' filters or sorting has to be made in both.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select a.*,"
                strSQL += " a.sgtitle || ' / ' || a.sgauthor as sglist,"
                strSQL += " nvl(b.vdnameeng,b.vdnameth) as publisher,"
                ' The English detail is still aliased pcsdetailthai, and the cause below is
                ' aliased causethai, so callers read the same column names whichever language is
                ' active.
                strSQL += " nvl(c.pcsdetaileng,c.pcsdetailthai) as pcsdetailthai,"
                strSQL += " p.fnameeng || ' ' || p.lnameeng as usersuggest,"
                strSQL += " (select nvl(prionameeng,prioname) from lib_acqprio where prioid = a.prioid) as prioname,"
                strSQL += " (select weight from lib_acqprio where prioid = a.prioid) as weight"
                ' Each budget subquery reuses the aliases b and u, which inside the subquery mean
                ' the budget and unit tables, not the outer vendor and user tables. They keep only
                ' the active budget (status=1). As scalar subqueries, more than one matching row
                ' makes the database reject the whole query, and no matching row gives null.
                strSQL += " , (select u.unitnameeng"
                strSQL += " from lib_acqunitpolicy uc,"
                strSQL += " lib_acqunit u,lib_acqbudget b"
                strSQL += " where b.budgetid = uc.budgetid"
                strSQL += " and u.unitid     =uc.unitid"
                strSQL += " and uc.upid      =a.upid and b.status=1) as unitname,"
                strSQL += " (select u.unitcode"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += "  where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as unitcode ,"
                strSQL += " (select uc.amount"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as amount ,"
                strSQL += " (select uc.balance"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as balance ,"
                strSQL += " (select uc.balancetemp"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as balancetemp "
                strSQL += " ,(select b.year"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as budgetyear "
                strSQL += " ,(select nvl(c.causeeng,c.causethai) from lib_acqnotordercause c where c.causeid=a.causeid)  as causethai"
                strSQL += " from lib_acqsuggestion a,"
                strSQL += " lib_acqvendor b,"
                strSQL += " lib_acqprocessstatus c,"
                strSQL += " lib_ptmember p,lib_ptuser u"
                ' Plain inner joins, so a suggestion without a matching vendor, process status,
                ' user or member record is left out of the result.
                strSQL += " where a.sgpublisher = b.vdid"
                ' status is always parsed, so non-numeric status text makes the call fail before
                ' any query runs.
                strSQL += " and a.sgstatus      = " & ToSqlNumber(status)
                strSQL += " and a.sgstatus      = c.pcsid"
                strSQL += " and a.suggestuserid =u.userid"
                strSQL += " and p.memberid=u.memberid"
                ' Only confirmed suggestions that have not been merged into another (mergeid null)
                ' are listed.
                strSQL += " and a.confirmflag=1"
                strSQL += " and a.mergeid is null"

                If keyword <> "" Then
                    Select Case type
                        'title
                        Case 0
                            ' The keyword is wrapped in % on both sides and both sides are
                            ' lowered, giving a case-insensitive substring match.
                            strSQL += " and lower(a.sgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'author
                        Case 1
                            strSQL += " and lower(a.sgauthor) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'isbn
                        Case 2
                            strSQL += " and lower(a.sgisbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'publisher
                        Case 3
                            ' Even in the English branch, the publisher search matches the Thai
                            ' name first and falls back to the English name only when the Thai one
                            ' is null.
                            strSQL += " and lower(nvl(b.vdnameth,b.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If

                ' sgid may hold several ids, e.g. "12,15" yields "a.sgid in (12,15)".
                If sgid <> "" Then
                    strSQL += " and a.sgid in (" & ToSqlNumberList(sgid) & ")"
                End If
                If location <> "9999" Then
                    strSQL += " and a.locationid=" & ToSqlNumber(location)
                End If
                If upid <> "9999" Then
                    strSQL += " and a.upid=" & ToSqlNumber(upid)
                End If

                If user <> "9999" Then
                    strSQL += " and a.suggestuserid = " & ToSqlNumber(user)
                End If
                ' The date range is applied only when both ends are given, and between includes
                ' both ends. The dates are inserted as quoted text, so their format has to suit
                ' the comparison with sgdate.
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL += " and a.sgdate between '" & objClass.ReTextToInsert(dateFrom) & "' and '" & objClass.ReTextToInsert(dateTo) & "'"
                End If

                If prioid <> "9999" Then
                    strSQL += " and a.prioid=" & ToSqlNumber(prioid)
                End If

                If cycle <> "9999" Then
                    ' The cycle id selects start and end dates from the cycle table. If the id has
                    ' no row, both bounds are null and no suggestion matches.
                    strSQL += " and a.sgdate between (select startdate from lib_acqsuggestioncycle where cycid =" & ToSqlNumber(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & ToSqlNumber(cycle) & ")"
                End If

                strSQL += " order by "
                ' Default sorts by the weight alias from the priority table ascending, then by
                ' title descending. The other options sort by title, by date then time, or by
                ' publisher id.
                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL += " weight ,  a.sgtitle desc"

                    Case acqSort.titleauthor
                        strSQL += " a.sgtitle"

                    Case acqSort.actdate
                        strSQL += " a.sgdate ,  a.sgtime"

                    Case acqSort.publisher
                        strSQL += " a.sgpublisher"
                End Select
            Else
                ' Thai branch; it mirrors the English branch above except for the display columns
                ' and the fallback order of the publisher and cause names.
                strSQL = "select a.*,"
                strSQL += " a.sgtitle || ' / ' || a.sgauthor as sglist,"
                strSQL += " nvl(b.vdnameth,b.vdnameeng) as publisher,"
                strSQL += " c.pcsdetailthai,"
                strSQL += " p.fnamethai || ' ' || p.lnamethai as usersuggest,"
                strSQL += " (select prioname from lib_acqprio where prioid = a.prioid) as prioname,"
                strSQL += " (select weight from lib_acqprio where prioid = a.prioid) as weight"
                strSQL += " , (select u.unitnamethai"
                strSQL += " from lib_acqunitpolicy uc,"
                strSQL += " lib_acqunit u,lib_acqbudget b"
                strSQL += " where b.budgetid = uc.budgetid"
                strSQL += " and u.unitid     =uc.unitid"
                strSQL += " and uc.upid      =a.upid and b.status=1) as unitname,"
                strSQL += " (select u.unitcode"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += "  where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as unitcode ,"
                strSQL += " (select uc.amount"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as amount ,"
                strSQL += " (select uc.balance"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as balance ,"
                strSQL += " (select uc.balancetemp"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as balancetemp "
                strSQL += ", (select b.year"
                strSQL += " from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc"
                strSQL += " where a.upid = uc.upid"
                strSQL += " and uc.budgetid=b.budgetid"
                strSQL += " and uc.unitid  =u.unitid and b.status=1) as budgetyear "
                strSQL += " ,(select nvl(c.causethai,c.causeeng) from lib_acqnotordercause c where c.causeid=a.causeid)  as causethai"
                strSQL += " from lib_acqsuggestion a,"
                strSQL += " lib_acqvendor b,"
                strSQL += " lib_acqprocessstatus c,"
                strSQL += " lib_ptmember p,lib_ptuser u"
                strSQL += " where a.sgpublisher = b.vdid"
                strSQL += " and a.sgstatus      = " & ToSqlNumber(status)
                strSQL += " and a.sgstatus      = c.pcsid"
                strSQL += " and a.suggestuserid =u.userid"
                strSQL += " and p.memberid=u.memberid"
                strSQL += " and a.confirmflag=1"
                strSQL += " and a.mergeid is null"

                If keyword <> "" Then
                    Select Case type
                        'title
                        Case 0
                            strSQL += " and lower(a.sgtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'author
                        Case 1
                            strSQL += " and lower(a.sgauthor) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'isbn
                        Case 2
                            strSQL += " and lower(a.sgisbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                            'publisher
                        Case 3
                            strSQL += " and lower(nvl(b.vdnameth,b.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If

                If sgid <> "" Then
                    strSQL += " and a.sgid in (" & ToSqlNumberList(sgid) & ")"
                End If
                If location <> "9999" Then
                    strSQL += " and a.locationid=" & ToSqlNumber(location)
                End If
                If upid <> "9999" Then
                    strSQL += " and a.upid=" & ToSqlNumber(upid)
                End If

                If user <> "9999" Then
                    strSQL += " and a.suggestuserid = " & ToSqlNumber(user)
                End If

                If dateFrom <> "" And dateTo <> "" Then
                    strSQL += " and a.sgdate between '" & objClass.ReTextToInsert(dateFrom) & "' and '" & objClass.ReTextToInsert(dateTo) & "'"
                End If

                If prioid <> "9999" Then
                    strSQL += " and a.prioid=" & ToSqlNumber(prioid)
                End If

                If cycle <> "9999" Then
                    strSQL += " and a.sgdate between (select startdate from lib_acqsuggestioncycle where cycid =" & ToSqlNumber(cycle) & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & ToSqlNumber(cycle) & ")"
                End If

                strSQL += " order by "
                Select Case order
                    Case acqSort.Defaultvalue
                        strSQL += " weight ,  a.sgtitle desc"

                    Case acqSort.titleauthor
                        strSQL += " a.sgtitle"

                    Case acqSort.actdate
                        strSQL += " a.sgdate ,  a.sgtime"

                    Case acqSort.publisher
                        strSQL += " a.sgpublisher"
                End Select
            End If
            ' dt is replaced by the table returned by GetRows, so the extra columns below are
            ' added to the fetched result.
            dt = dl.GetRows(strSQL)

            ' The icon, tooltip and comment columns are added after the fetch because they are
            ' computed here, not read from the database.
            dt.Columns.Add("Complete", GetType(Bitmap))
            dt.Columns.Add("ToolTip", GetType(String))
            dt.Columns.Add("CompleteComment", GetType(String))

            ' Shared across rows but reassigned in every branch, so no note carries over from one
            ' row to the next.
            Dim CompleteComment As String = ""

            With dt
                ' Checks run in a fixed order and only the first failing one is reported, e.g. a
                ' row with no author and a bad ISBN gets only the author note.
                For I As Integer = 0 To dt.Rows.Count - 1
                    ' A DBNull value converts to an empty string, so null and blank fields both
                    ' count as missing.
                    If .Rows(I)("SGTITLE").ToString.Trim.Length = 0 Then 'title
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุชื่อเรื่อง"
                    ElseIf .Rows(I)("SGAUTHOR").ToString.Trim.Length = 0 Then ' author
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุชื่อผู้แต่ง"
                    ' The ISBN checks do not trim, so an ISBN made only of spaces is not treated
                    ' as missing; it fails the length test below.
                    ElseIf .Rows(I)("SGISBN").ToString.Length = 0 Then ' isbn
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุ ISBN"
                    ' Only lengths 10 or 13 pass, and every character counts. "978-0-306-40615-7"
                    ' is 17 characters long with its hyphens and is flagged, while "9780306406157"
                    ' passes.
                    ElseIf .Rows(I)("SGISBN").ToString.Length <> 0 And .Rows(I)("SGISBN").ToString.Length <> 10 And .Rows(I)("SGISBN").ToString.Length <> 13 Then ' isbn
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ISBN ผิดพลาด"
                    ElseIf .Rows(I)("SGEDITION").ToString.Trim.Length = 0 Then ' Edition
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุครั้งที่พิมพ์"
                    ElseIf .Rows(I)("SGYEAR").ToString.Trim.Length = 0 Then ' Year
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุปีที่พิมพ์"
                    ElseIf .Rows(I)("PUBLISHER").ToString.Trim.Length = 0 Then ' Publisher
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุสำนักพิมพ์"
                    ElseIf .Rows(I)("SGQUANTITY").ToString.Trim.Length = 0 Then ' Quantity
                        .Rows(I)("Complete") = My.Resources.Incomplete16
                        .Rows(I)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุจำนวน"
                    Else
                        ' Reached only when every check passes; the Yes/No tooltip mirrors the
                        ' icon.
                        .Rows(I)("Complete") = My.Resources.Complete16
                        .Rows(I)("ToolTip") = "Yes"
                        CompleteComment = ""
                    End If
                    ' Empty for complete rows, otherwise the note of the first failed check.
                    .Rows(I)("CompleteComment") = CompleteComment
                Next
            End With
        Catch ex As Exception
            ' The message is prefixed with a code built from "06", the form id, 44 and 1. The
            ' method then falls through and returns whatever dt holds, which may be only partly
            ' marked if the error came during the loop.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 44, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return dt
    End Function

End Class
