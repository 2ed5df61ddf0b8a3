' Loads acquisition items in a given process status, joined with their bibliographic record,
' vendor, process status, cause and suggesting patron, and returns them as a DataTable. The SQL is
' built in the shared strSQL field in one of two culture variants and then narrowed by optional
' filters, where an empty string or "9999" means no filter. After the rows are fetched, four
' display columns are added and each row is graded for completeness. The grid can then show an
' icon, a Yes/No tooltip, a message about the first field that failed and a starting quantity. A
' database error yields Nothing, and an exception is reported in a message box.
Imports System.Windows.Forms

Partial Public Class Resource

#Region "Member Variables"
    ' Internal variables
#End Region

#Region "Shared Procedures"

#Region "For AcqItem"
    ''' <summary>
    ''' Returns Nothing when the database reports an error. When an exception is caught it returns
    ''' whatever dt holds at that moment: the empty "AcqItem" table if the failure came before the
    ''' fetch, or the fetched table, possibly only partly annotated, if it came after. Callers must
    ''' handle both outcomes.
    ''' </summary>
    Public Function QueryNOAcqItem(ByVal status As Integer, ByVal acqitemid As String, ByVal cause As String, ByVal location As String, ByVal budget As String, ByVal type As Integer, ByVal keyword As String, Optional ByVal prioid As String = "9999") As DataTable
        ' Stays the return value only if an exception is thrown before GetRows replaces it.
        Dim dt As New DataTable("AcqItem")
        Dim db As New BelsaVik.Database.DbExecute
        Try
            ' Both branches build the same columns, joins and filters. The "en" branch puts
            ' English names first in each nvl, and the other branch puts Thai names first. The
            ' output aliases (vdname, unitname, pcsdetailthai, usersuggest) are the same in both,
            ' so callers read one set of column names.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select bib.*,"
                strSQL &= "  i.*,c.*,"
                strSQL &= "   bib.title"
                strSQL &= "  ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= "(select nvl(prionameeng,prioname) from lib_acqprio where prioid = bib.prioid) as prioname,"
                strSQL &= "(select weight from lib_acqprio where prioid = bib.prioid) as weight,"
                strSQL &= "   nvl(v.vdnameeng,v.vdnameth) as vdname,"
                ' Each scalar subquery follows i.upid through the unit-policy row to its budget
                ' and unit and returns one value. A null upid or no match gives null. More than
                ' one matching row makes the database reject the whole query. Inside these
                ' subqueries the alias u means lib_acqunit, hiding the outer u that means
                ' lib_ptuser.
                strSQL &= " ( select nvl(u.unitnameeng,u.unitnamethai) from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitname  ,"
                strSQL &= " ( select b.budgetid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetid  ,"
                strSQL &= " ( select uc.unitid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitid  ,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"
                strSQL &= "            nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= "             pt.fnameeng"
                strSQL &= "   || ' '"
                strSQL &= "   || pt.lnameeng as usersuggest"
                strSQL &= "  from lib_acqitem i,"
                strSQL &= "   lib_acqbib bib,"
                strSQL &= "  lib_acqvendor v,"
                strSQL &= "  lib_acqprocessstatus p,"
                strSQL &= " lib_acqnotordercause c,"
                ' The inner joins to both the member and user tables drop any item whose patron
                ' lacks either row.
                strSQL &= "  lib_ptmember pt,lib_ptuser u"
                strSQL &= "  where bib.publisherid = v.vdid"
                strSQL &= "  and i.processid       = p.pcsid"
                strSQL &= "  and i.patronid      = pt.memberid and u.memberid=pt.memberid"
                strSQL &= "  and i.acqbibid        = bib.acqbibid"
                ' The status is appended as an integer and is the only filter that is always
                ' applied.
                strSQL &= " and i.processid      = " & status
                strSQL &= " and i.causeid = c.causeid"
                ' For cause, location and budget, both an empty string and "9999" skip the filter.
                ' For example, location "9999" adds no locationid condition, while location "12"
                ' appends "and i.locationid=" followed by the result of ToSqlNumber("12").
                If cause <> "" And cause <> "9999" Then
                    strSQL &= " and i.causeid=" & ToSqlNumber(cause)
                End If
                If location <> "" And location <> "9999" Then
                    strSQL &= " and i.locationid=" & ToSqlNumber(location)
                End If
                If budget <> "" And budget <> "9999" Then
                    strSQL &= " and i.upid=" & ToSqlNumber(budget)
                End If
                ' An empty acqitemid means all items. Any other value restricts the result to that
                ' item.
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid  = " & ToSqlNumber(acqitemid)
                End If
                ' The prioid filter is skipped only for exactly "9999", its default. Unlike the
                ' other filters, an empty string is not treated as "no filter" here.
                If prioid <> "9999" Then
                    strSQL &= " and bib.prioid=" & ToSqlNumber(prioid)
                End If
                If keyword <> "" Then
                    ' The type value picks the searched field: 0 for title, 1 for author, 2 for
                    ' ISBN and 3 for vendor name. Any other value adds no keyword condition. Both
                    ' sides are lowercased, so "ABC" also matches "xabcx".
                    Select Case type
                        Case 0
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(bib.author) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 3
                            strSQL &= " and lower(nvl(v.vdnameeng,v.vdnameth)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                ' The items are sorted by the priority weight taken from the select list, then by
                ' title.
                strSQL &= " order by weight,bib.title "
            Else
                ' This branch repeats the English branch with the name preferences swapped. It
                ' uses prioname directly instead of the English priority name. Any change to the
                ' joins or filters must be made in both branches.
                strSQL = "select bib.*,"
                strSQL &= "  i.*,c.*,"
                strSQL &= "   bib.title"
                strSQL &= "  ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= "(select prioname from lib_acqprio where prioid = bib.prioid) as prioname,"
                strSQL &= "(select weight from lib_acqprio where prioid = bib.prioid) as weight,"
                strSQL &= "   nvl(v.vdnameth,v.vdnameeng) as vdname,"
                strSQL &= " ( select nvl(u.unitnamethai,u.unitnameeng) from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitname  ,"
                strSQL &= " ( select b.budgetid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetid  ,"
                strSQL &= " ( select uc.unitid from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitid  ,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"
                strSQL &= "             p.pcsdetailthai,"
                strSQL &= "             pt.fnamethai"
                strSQL &= "   || ' '"
                strSQL &= "   || pt.lnamethai as usersuggest"
                strSQL &= "  from lib_acqitem i,"
                strSQL &= "   lib_acqbib bib,"
                strSQL &= "  lib_acqvendor v,"
                strSQL &= "  lib_acqprocessstatus p,"
                strSQL &= " lib_acqnotordercause c,"
                strSQL &= "  lib_ptmember pt,lib_ptuser u"
                strSQL &= "  where bib.publisherid = v.vdid"
                strSQL &= "  and i.processid       = p.pcsid"
                strSQL &= "  and i.patronid      = pt.memberid and u.memberid = pt.memberid"
                strSQL &= "  and i.acqbibid        = bib.acqbibid"
                strSQL &= " and i.processid      = " & status
                strSQL &= " and i.causeid = c.causeid"
                If cause <> "" And cause <> "9999" Then
                    strSQL &= " and i.causeid=" & ToSqlNumber(cause)
                End If
                If location <> "" And location <> "9999" Then
                    strSQL &= " and i.locationid=" & ToSqlNumber(location)
                End If
                If budget <> "" And budget <> "9999" Then
                    strSQL &= " and i.upid=" & ToSqlNumber(budget)
                End If
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid  = " & ToSqlNumber(acqitemid)
                End If
                If prioid <> "9999" Then
                    strSQL &= " and bib.prioid=" & ToSqlNumber(prioid)
                End If
                If keyword <> "" Then
                    Select Case type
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
                strSQL &= " order by weight,bib.title "
            End If

            dt = db.GetRows(strSQL)
            ' The display columns are added only when the fetch succeeded, so an error leaves no
            ' partly built table to return.
            If db.GetError = "" Then
                dt.Columns.Add("Complete", GetType(Drawing.Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                dt.Columns.Add("quantity", GetType(Integer))
                Dim isc As String = ""
                With dt
                    ' Checks run in a fixed order, and only the first failure is recorded. A row
                    ' missing both its title and its ISBN is marked with the title message alone.
                    ' Lookups such as "TITLE" and "price" rely on DataTable column names being
                    ' matched without regard to case.
                    For i As Integer = 0 To .Rows.Count - 1
                        If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(i)("AUTHOR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุชื่อผู้แต่ง"
                        ' The ISBN checks use the untrimmed length, so surrounding spaces count
                        ' toward it.
                        ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุ ISBN"
                        ' Only lengths of exactly 10 or 13 pass. For example, "978-0-00" has
                        ' length 8 and gets the invalid-ISBN message, while "0123456789" has
                        ' length 10 and moves on to the edition check.
                        ElseIf .Rows(i)("ISBN").ToString.Length <> 0 And .Rows(i)("ISBN").ToString.Length <> 10 And .Rows(i)("ISBN").ToString.Length <> 13 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ISBN ผิดพลาด"
                        ElseIf .Rows(i)("EDITION").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(i)("YEAR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf .Rows(i)("VDNAME").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่ระบุสำนักพิมพ์"
                        ' Only a price whose text is exactly "0" is flagged. A null price becomes
                        ' an empty string and passes this check.
                        ElseIf .Rows(i)("price").ToString = "0" Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            isc = "-ไม่มีข้อมูลราคา"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            isc = ""
                        End If
                        ' isc is rewritten in every branch, so a message from an earlier row never
                        ' carries over to the next one.
                        .Rows(i)("CompleteComment") = isc
                        ' Every row starts with a quantity of 1, whatever the fetched data says.
                        .Rows(i)("quantity") = 1
                    Next
                End With
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' The message box shows a code of the form 06.formId.47.1 and then the exception text.
            ' Execution then falls through to the final Return.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 47, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Reached only after an exception, because both successful paths return earlier.
        Return dt
    End Function


#End Region

#End Region

End Class
