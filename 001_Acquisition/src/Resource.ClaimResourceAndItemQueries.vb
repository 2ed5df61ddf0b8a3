' Builds Oracle SQL for the acquisition claim and item screens, runs it, and returns a DataTable
' with extra computed columns for display. The SQL comes back through the DbExecute helper or an
' OracleDataAdapter. All three methods build their statement in the class field strSQL, not a
' local, so each call overwrites the text left by the one before. Any string value spliced into
' the SQL is first checked with a regular expression. A failed check, a database error or an
' exception ends in Nothing. Exceptions are also shown in a message box whose code joins "06",
' formId and a number fixed per method.
Imports System.Text.RegularExpressions
Imports BelsaVik

Partial Public Class Resource


    ''' <summary>
    ''' Returns one row per distinct bib and price combination on the claim document docid, with
    ''' vendor, order, unit and claim header columns repeated on every row. It also returns the
    ''' claim's total item count. Yields Nothing when docid is not an integer, when the query
    ''' reports an error, or when an exception occurs, since the function then ends without a
    ''' Return.
    ''' </summary>
    Function QueryClaimResource(ByVal docid As String) As DataTable
        Dim dtlist As New DataTable
        Dim DbExec As New BelsaVik.Database.DbExecute

        Try
            ' docid is concatenated straight into the WHERE clause, so only an optional sign and
            ' digits with surrounding spaces get through. "  42 " passes, while "42 or 1=1" or
            ' Nothing (tested as "") returns Nothing before any SQL is built.
            If Not Regex.IsMatch(If(docid, ""), "^\s*-?\d+\s*$") Then
                Return Nothing
            End If

            ' Both branches run the same joins and filters and differ only in display names. With
            ' culture "en", priority, vendor and unit names prefer the English column and fall
            ' back to the Thai one through nvl. Otherwise the vendor name prefers Thai, and
            ' priority and unit use the Thai columns alone.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = " select i.acqbibid,"
                ' count(i.acqbibid) counts the claimed items that fall in the same group. Three
                ' items of bib 10 at one price give a single row with qty 3, and a fourth copy at
                ' a different price forms a second row.
                strSQL += " count(i.acqbibid) as qty,"
                strSQL += "  bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,"
                strSQL += " i.price,i.netprice,i.discount,"
                strSQL += " bib.repeatflag,bib.repeatnote,"
                strSQL += " nvl(pr.prionameeng,pr.prioname) as prioname,"
                strSQL += " nvl(v.vdnameeng,v.vdnameth) as vdname,v.vdmail,"
                strSQL += " bib.patronid,"
                strSQL += " a.orderid,a.ordernumber"
                strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
                strSQL += " ,c.claimid,c.claimcreatedate,c.createofficer"
                strSQL += " ,nvl(u.unitnameeng,u.unitnamethai) as unitnamethai"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += "  lib_acqitem i,"
                strSQL += " lib_acqbib bib,"
                strSQL += "  lib_acqprio pr,"
                strSQL += "  lib_acqvendor v"
                strSQL += " ,lib_acqclaimdoc c"
                strSQL += " ,lib_acqclaimitem ci"
                strSQL += ",lib_acqunitpolicy uc,lib_acqunit u"
                strSQL += " where a.orderid = ai.orderid"
                strSQL += " and uc.upid=i.upid and uc.unitid=u.unitid"
                strSQL += " and ai.acqitemid    = i.acqitemid"
                strSQL += " and i.acqbibid      = bib.acqbibid"
                strSQL += " and pr.prioid       = bib.prioid"
                strSQL += " and c.vdid = v.vdid"
                strSQL += " and c.claimid=" & docid
                strSQL += " and c.claimid=ci.claimid"
                strSQL += " and ci.acqitemid=ai.acqitemid"
                strSQL += " and c.orderid=a.orderid"
                ' The GROUP BY must list every non-aggregated select expression exactly, including
                ' the nvl calls, or Oracle rejects the query. Any column added to the select list
                ' needs the matching entry here.
                strSQL += " group by i.acqbibid,"
                strSQL += " bib.title"
                strSQL += "  ||' / '"
                strSQL += "  || bib.author,"
                strSQL += "  bib.isbn,"
                strSQL += "  bib.year,"
                strSQL += "  bib.edition,"
                strSQL += "  i.price,i.netprice,i.discount,"
                strSQL += "  bib.repeatflag,bib.repeatnote,"
                strSQL += "  nvl(pr.prionameeng,pr.prioname),"
                strSQL += "  nvl(v.vdnameeng, v.vdnameth),v.vdmail,"
                strSQL += "  bib.patronid,"
                strSQL += "  a.orderid,a.ordernumber"
                strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
                strSQL += " ,c.claimid,c.claimcreatedate,c.createofficer"
                strSQL += " ,nvl(u.unitnameeng,u.unitnamethai)"
                strSQL += "  order by  itemtitle"
            Else
                ' Thai-culture variant of the query above. Keep its joins and GROUP BY in step
                ' with the English branch when either is changed.
                strSQL = " select i.acqbibid,"
                strSQL += " count(i.acqbibid) as qty,"
                strSQL += "  bib.title"
                strSQL += " ||' / '"
                strSQL += " || bib.author as itemtitle,"
                strSQL += " bib.isbn,"
                strSQL += " bib.year,"
                strSQL += " bib.edition,"
                strSQL += " i.price,i.netprice,i.discount,"
                strSQL += " bib.repeatflag,bib.repeatnote,"
                strSQL += " pr.prioname,"
                strSQL += " nvl(v.vdnameth,v.vdnameeng) as vdname,v.vdmail,"
                strSQL += " bib.patronid,"
                strSQL += " a.orderid,a.ordernumber"
                strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
                strSQL += " ,c.claimid,c.claimcreatedate,c.createofficer"
                strSQL += " ,u.unitnamethai"
                strSQL += " from lib_acqorder a,"
                strSQL += " lib_acqorderitem ai,"
                strSQL += "  lib_acqitem i,"
                strSQL += " lib_acqbib bib,"
                strSQL += "  lib_acqprio pr,"
                strSQL += "  lib_acqvendor v"
                strSQL += " ,lib_acqclaimdoc c"
                strSQL += " ,lib_acqclaimitem ci"
                strSQL += ",lib_acqunitpolicy uc,lib_acqunit u"
                strSQL += " where a.orderid = ai.orderid"
                strSQL += " and uc.upid=i.upid and uc.unitid=u.unitid"
                strSQL += " and ai.acqitemid    = i.acqitemid"
                strSQL += " and i.acqbibid      = bib.acqbibid"
                strSQL += " and pr.prioid       = bib.prioid"
                strSQL += " and c.vdid = v.vdid"
                strSQL += " and c.claimid=" & docid
                strSQL += " and c.claimid=ci.claimid"
                strSQL += " and ci.acqitemid=ai.acqitemid"
                strSQL += " and c.orderid=a.orderid"
                strSQL += " group by i.acqbibid,"
                strSQL += " bib.title"
                strSQL += "  ||' / '"
                strSQL += "  || bib.author,"
                strSQL += "  bib.isbn,"
                strSQL += "  bib.year,"
                strSQL += "  bib.edition,"
                strSQL += "  i.price,i.netprice,i.discount,"
                strSQL += "  bib.repeatflag,bib.repeatnote,"
                strSQL += "  pr.prioname,"
                strSQL += "  nvl(v.vdnameth, v.vdnameeng),v.vdmail,"
                strSQL += "  bib.patronid,"
                strSQL += "  a.orderid,a.ordernumber"
                strSQL += " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
                strSQL += " ,c.claimid,c.claimcreatedate,c.createofficer"
                strSQL += " ,u.unitnamethai"
                strSQL += "  order by  itemtitle"
            End If
            dtlist = DbExec.GetRows(strSQL)
            ' Columns are added only on success, but even when no rows came back, so callers can
            ' bind to serverdate and sumqty on an empty table.
            If DbExec.GetError = "" Then
                dtlist.Columns.Add("serverdate", GetType(String))
                dtlist.Columns.Add("sumqty", GetType(Double))
                If dtlist.Rows.Count > 0 Then
                    Dim i As Integer
                    Dim sumqty As Integer
                    With dtlist
                        For i = 0 To dtlist.Rows.Count - 1
                            ' Every row carries the same server date, formatted as a long date by
                            ' objClass. claimcreatedate is rewritten in place into the same long
                            ' form, so the stored raw value is no longer in the table.
                            .Rows(i).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            .Rows(i).Item("claimcreatedate") = objClass.ConvertLongDate(.Rows(i).Item("claimcreatedate").ToString)
                            ' Running total of qty across all groups. Rows with qty 3 and 2 give
                            ' sumqty 5.
                            sumqty = sumqty + CInt(.Rows(i).Item("qty").ToString)
                            ' A null netprice reads as "" through ToString, and the row then shows
                            ' the list price instead. A zero netprice is kept.
                            If .Rows(i).Item("netprice").ToString = "" Then
                                .Rows(i).Item("netprice") = .Rows(i).Item("price")
                            End If
                        Next
                        ' A second pass is needed because the total is known only after the first
                        ' loop. Every row gets the same sumqty so a report can print it from any
                        ' row.
                        For i = 0 To dtlist.Rows.Count - 1
                            .Rows(i).Item("sumqty") = sumqty
                        Next
                    End With
                End If
                Return dtlist
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 65, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function


    ''' <summary>
    ''' Loads acquisition items joined to their bib, vendor, process status and suggesting member,
    ''' ordered by priority weight and then title descending. It then grades each row's
    ''' bibliographic completeness for the grid. The Comm argument is not referenced in the body.
    ''' </summary>
    Function QueryAcqItemByACQITEMIDwithCommNotUPID(ByVal status As Integer, ByVal acqitemid As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As DataTable
        Dim dt As New DataTable("AcqItem")
        Dim DbExec As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select bib.*,"
            strSQL += "  i.*,"
            strSQL += "   bib.title"
            strSQL += "  ||' / '"
            strSQL += "  || bib.author as itemtitle,"
            ' Priority name and weight come from correlated subqueries, so a bib whose prioid
            ' matches no priority still appears with nulls rather than being dropped by a join.
            strSQL += "(select prioname from lib_acqprio where prioid = bib.prioid) as prioname,"
            strSQL += "(select weight from lib_acqprio where prioid = bib.prioid) as weight,"
            strSQL += "   nvl(v.vdnameth,v.vdnameeng) as vdname,"
            strSQL += "             p.pcsdetailthai,"
            strSQL += "             pt.fnamethai"
            strSQL += "   || ' '"
            strSQL += "   || pt.lnamethai as usersuggest "
            strSQL += "  from lib_acqitem i,"
            strSQL += "   lib_acqbib bib,"
            strSQL += "  lib_acqvendor v,"
            strSQL += "  lib_acqprocessstatus p,"
            strSQL += "  lib_ptmember pt"
            strSQL += "            where bib.publisherid = v.vdid"
            strSQL += "  and i.processid       = p.pcsid"
            strSQL += "  and bib.patronid      = pt.memberid"
            strSQL += "  and i.acqbibid        = bib.acqbibid"
            ' 999 acts as "any status". Every other value restricts the items to that processid.
            If status <> 999 Then
                strSQL += " and i.processid      = " & status
            End If
            If acqitemid <> "" Then
                ' acqitemid is a list pasted inside IN( ), so only digits, spaces, commas and
                ' quotes are accepted. "12, 15" produces "in( 12, 15)", and anything else returns
                ' Nothing. An empty string skips the filter and returns items of every id.
                If Not Regex.IsMatch(acqitemid, "^[\d\s,']*$") Then
                    Return Nothing
                End If
                strSQL += " and i.acqitemid in( " & acqitemid & ")"
            End If
            strSQL += " order by weight,bib.title desc"
            ' The connection is opened here and closed in Finally, whichever return or exception
            ' ends the method.
            If DbExec.OpenConn(Nothing) Then
                Dim da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, DbExec.Conn)
                da.Fill(dt)
                ' The status columns are added only when rows exist. An empty result therefore
                ' lacks Complete, ToolTip and CompleteComment.
                If dt.Rows.Count > 0 Then
                    dt.Columns.Add("Complete", GetType(Drawing.Bitmap))
                    dt.Columns.Add("ToolTip", GetType(String))
                    dt.Columns.Add("CompleteComment", GetType(String))
                    Dim strComment As String = ""
                    With dt
                        For i As Integer = 0 To dt.Rows.Count - 1
                            ' Checks run in a fixed order and the first failure decides the icon,
                            ' tooltip and comment. A row missing both author and ISBN reports only
                            ' the author problem.
                            If .Rows(i).Item("TITLE").ToString.Trim.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุชื่อเรื่อง"
                            ElseIf .Rows(i).Item("AUTHOR").ToString.Trim.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุชื่อผู้แต่ง"
                            ' ISBN length is measured without trimming, so only exactly 10 or 13
                            ' characters pass. A 12-character value, or a 10-digit value with a
                            ' trailing space, is marked incomplete.
                            ElseIf .Rows(i).Item("ISBN").ToString.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุ ISBN"
                            ElseIf .Rows(i).Item("ISBN").ToString.Length <> 0 And .Rows(i).Item("ISBN").ToString.Length <> 10 And .Rows(i).Item("ISBN").ToString.Length <> 13 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ISBN ผิดพลาด"
                            ElseIf .Rows(i).Item("EDITION").ToString.Trim.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุครั้งที่พิมพ์"
                            ElseIf .Rows(i).Item("YEAR").ToString.Trim.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุปีที่พิมพ์"
                            ElseIf .Rows(i).Item("VDNAME").ToString.Trim.Length = 0 Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่ระบุสำนักพิมพ์"
                            ' Price is compared as text, so only a value that prints as "0" is
                            ' flagged. A null price prints as "" and passes this check.
                            ElseIf .Rows(i).Item("price").ToString = "0" Then
                                .Rows(i).Item("Complete") = My.Resources.Incomplete16
                                .Rows(i).Item("ToolTip") = "No"
                                strComment = "-ไม่มีข้อมูลราคา"
                            Else
                                .Rows(i).Item("Complete") = My.Resources.Complete16
                                .Rows(i).Item("ToolTip") = "Yes"
                                ' A complete row clears strComment, because the variable is shared
                                ' across loop iterations and would otherwise keep the previous
                                ' row's message.
                                strComment = ""
                            End If
                            .Rows(i).Item("CompleteComment") = strComment
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 129, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            DbExec.CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' Lists the distinct officers recorded in the creation history for acquisition items, each
    ''' with a display name. Results can be narrowed to one process status and to book-fair items.
    ''' </summary>
    Function GetOfficerSuggestion(ByVal pcsid As String, Optional ByVal isBookfair As Boolean = False) As DataTable
        Try
            strSQL = " select distinct c.officerid"
            strSQL += " from LIB_ACQCREATEHISTORY c,lib_acqitem i"
            strSQL += " where c.acqitemid=i.acqitemid"
            ' An empty pcsid means no status filter. A non-empty value must be a plain integer, or
            ' Nothing is returned before querying.
            If pcsid <> "" Then
                If Not Regex.IsMatch(pcsid, "^\s*-?\d+\s*$") Then
                    Return Nothing
                End If
                strSQL += " and i.PROCESSID=" & pcsid
            End If
            If isBookfair Then
                ' Book-fair items are matched by isbookfair=1. When isBookfair is False, no filter
                ' is applied, so book-fair and regular items are both included.
                strSQL += " and i.isbookfair=1"
            End If
            Dim db As New BelsaVik.Database.DbExecute
            Dim dtlist As New DataTable
            dtlist = db.GetRows(strSQL)
            If db.GetError = "" Then
                dtlist.Columns.Add("name", GetType(String))
                ' Names are resolved one officer at a time through objClass, so each returned row
                ' triggers its own lookup.
                For Each r As DataRow In dtlist.Rows
                    r.Item("name") = objClass.GetUserNameByOfficerid(r.Item("officerid"))
                Next
                Return dtlist
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' As in the other methods, the function returns Nothing after the message box because
            ' it reaches its end without a Return.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 130, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
End Class
