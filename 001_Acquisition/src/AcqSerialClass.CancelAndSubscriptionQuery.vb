' Looks up serial subscription records for the acquisition module in Oracle and returns them as
' DataTables. Each public query first reformats caller-supplied ids with ToSqlNumber or
' ToSqlNumberList, which throw on non-numeric text. It then concatenates them into SQL text in the
' shared strSQL field and runs it through a new Database.DbExecute. The LocalSettings culture
' picks between two query texts that differ mainly in whether English or Thai names come first. An
' empty GetError counts as success; any exception shows a message box and the function returns
' Nothing.
Imports System.Data.SqlClient
Imports BelsaVik
Imports BelsaVik.DateUtil
Imports WaterMarkTextBox
Imports Oracle.ManagedDataAccess.Client


Partial Public Class AcqSerialClass

    ''' <summary>
    ''' Turns caller text into a number literal for SQL concatenation, or throws ArgumentException
    ''' so the calling query's Catch reports it instead of running the statement.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        Dim number As Decimal
        ' Only surrounding spaces, a leading sign and a decimal point are allowed, so "1,000",
        ' "1e3" and Nothing are all rejected; InvariantCulture makes "." the decimal separator
        ' whatever the machine locale.
        If value Is Nothing OrElse Not Decimal.TryParse(value.Trim(), System.Globalization.NumberStyles.AllowLeadingWhite Or System.Globalization.NumberStyles.AllowTrailingWhite Or System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New ArgumentException("Value is not numeric: " & value)
        End If
        ' Decimal keeps its scale, so " -12.50 " comes back as "-12.50" and never with a locale
        ' comma.
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Checks each comma-separated item of an IN list; " 1, 2,3" becomes "1,2,3", while Nothing, ""
    ''' or "1,,2" yields an empty item and throws.
    ''' </summary>
    Private Shared Function ToSqlNumberList(ByVal values As String) As String
        Dim parts As String() = If(values, "").Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = ToSqlNumber(parts(i))
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>
    ''' Lists subscription rows grouped per bib record, location, price and subscription, then flags
    ''' rows missing title, ISBN, frequency or publisher. Sentinels turn filters off: status
    ''' "99999", locationid and vdid "9999", acqbibid and title "".
    ''' </summary>
    Public Function QueryAcqItemCancel(ByVal status As String, ByVal acqbibid As String, Optional ByVal locationid As String = "9999", Optional ByVal vdid As String = "9999", Optional ByVal title As String = "", Optional ByVal memberflag As Integer = 1) As DataTable

        Dim oRetAcqItemCancel As New DataTable
        Dim oDbExecute As New Database.DbExecute

        ' Validation sits inside the Try, so a bad id reaches the Catch and the function returns
        ' Nothing without querying.
        Try
            ' The sentinel is compared before conversion, so "99999" stays raw and is also skipped
            ' when the filter is added below.
            If status <> "99999" Then
                status = ToSqlNumberList(status)
            End If
            If acqbibid <> "" Then
                acqbibid = ToSqlNumber(acqbibid)
            End If
            If locationid <> "9999" Then
                locationid = ToSqlNumber(locationid)
            End If
            If vdid <> "9999" Then
                vdid = ToSqlNumber(vdid)
            End If

            ' The two branches must stay in step: they select the same columns under the same
            ' aliases, and only the name expressions differ.
            If LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select bib.acqbibid,"
                strSQL &= " count(distinct i.acqitemid) as quantity,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                ' Each scalar subquery finds the unit policy of the item's upid under a budget
                ' with status 1; Oracle raises an error if more than one such row exists. Inside
                ' them the alias u means lib_acqunit, hiding the outer lib_ptuser u.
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
                ' nvl falls back to the Thai name when the English one is null, so publisher is
                ' empty only when both are.
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as  prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
                strSQL &= ",lib_srlmarcholding m"
                ' Old-style comma joins; every table in the FROM list needs a join condition here,
                ' or rows multiply as a cross product.
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                ' memberflag is an Integer, so it is appended directly without passing through
                ' ToSqlNumber.
                strSQL &= " and s.memberflag=" & memberflag

                If status <> "99999" Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If

                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & acqbibid
                End If

                ' The location filter applies to the item row, while the vendor filter applies to
                ' the subscription's vdid, not the bib's publisher.
                If locationid <> "9999" Then 'ผู้ดูแลระบบ
                    strSQL &= " and i.locationid=" & locationid
                End If
                If vdid <> "9999" Then 'ผู้ดูแลระบบ
                    strSQL &= " and s.vdid=" & vdid
                End If

                If title <> "" Then
                    ' Doubling quotes keeps the title inside the literal; lower on both sides
                    ' makes the substring match case-insensitive, and any % or _ typed in the
                    ' title still acts as a LIKE wildcard.
                    strSQL &= " and lower(bib.title) like lower('%" & title.Replace("'", "''") & "%')"
                End If

                strSQL &= " and bib.mattypeid=" & MattypeID
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " and s.regid=r.regid"
                ' substr is 1-based, so this reads MARC leader position 05, the record status, and
                ' drops holdings whose status is 'd' (deleted).
                strSQL &= " and (m.bibid = bib.bibid and substr(m.leader,6,1)<>'d')"
                ' Oracle requires every non-aggregate select expression to appear here verbatim,
                ' including the nvl and concatenation forms, so a change to the select list must
                ' be repeated in this list.
                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameeng, v.vdnameth),"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid"
                ' Rows come out by priority weight, then title.
                strSQL &= "   order by pr.weight ,  bib.title "

            Else

                ' Thai-first branch: the publisher falls back to English, but process status,
                ' priority and patron names are Thai only.
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(distinct i.acqitemid) as quantity,"
                strSQL &= " i.locationid,"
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
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid as svdid,s.enddate,s.scrpid,bib.bibid"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r,lib_acqsrlsubscription s"
                strSQL &= ",lib_srlmarcholding m"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and s.memberflag=" & memberflag

                If status <> "99999" Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If

                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & acqbibid
                End If

                If locationid <> "9999" Then 'ผู้ดูแลระบบ
                    strSQL &= " and i.locationid=" & locationid
                End If
                If vdid <> "9999" Then 'ผู้ดูแลระบบ
                    strSQL &= " and s.vdid=" & vdid
                End If

                If title <> "" Then
                    strSQL &= " and lower(bib.title) like lower('%" & title.Replace("'", "''") & "%')"
                End If

                strSQL &= " and bib.mattypeid=" & MattypeID
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " and s.regid=r.regid"
                strSQL &= " and (m.bibid = bib.bibid and substr(m.leader,6,1)<>'d')"
                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,"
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
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee"
                strSQL &= " ,s.memberno,s.invoiceno,s.dateentered,s.memberflag,s.vdid ,s.enddate,s.scrpid,bib.bibid"
                strSQL &= "   order by pr.weight ,  bib.title "


            End If
            ' GetRows is read together with GetError below; only an empty GetError is treated as
            ' success.
            oRetAcqItemCancel = oDbExecute.GetRows(strSQL)

            If oDbExecute.GetError = "" Then
                ' Display columns added after the query; Complete holds a Bitmap icon, ToolTip
                ' "Yes" or "No", and CompleteComment a Thai note.
                oRetAcqItemCancel.Columns.Add("Complete", GetType(Bitmap))
                oRetAcqItemCancel.Columns.Add("ToolTip", GetType(String))
                oRetAcqItemCancel.Columns.Add("CompleteComment", GetType(String))
                Dim Complete As String = ""

                With oRetAcqItemCancel
                    For lnRow As Integer = 0 To oRetAcqItemCancel.Rows.Count - 1
                        ' Checks run in order and only the first missing field is recorded; a
                        ' DBNull value converts to "", so a null column counts as missing. A row
                        ' with a title but no ISBN gets the ISBN note even if frequency is also
                        ' empty.
                        If .Rows(lnRow)("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(lnRow)("Complete") = My.Resources.Incomplete16
                            .Rows(lnRow)("ToolTip") = "No"
                            Complete = "-ไม่ระบุชื่อวารสาร"
                        ElseIf .Rows(lnRow)("ISBN").ToString.Length = 0 Then
                            .Rows(lnRow)("Complete") = My.Resources.Incomplete16
                            .Rows(lnRow)("ToolTip") = "No"
                            Complete = "-ไม่ระบุ ISBN"
                        ElseIf .Rows(lnRow)("FREQDESC").ToString.Trim.Length = 0 Then
                            .Rows(lnRow)("Complete") = My.Resources.Incomplete16
                            .Rows(lnRow)("ToolTip") = "No"
                            Complete = "-ไม่ระบุกำหนดออก"
                        ElseIf .Rows(lnRow)("PUBLISHER").ToString.Trim.Length = 0 Then
                            .Rows(lnRow)("Complete") = My.Resources.Incomplete16
                            .Rows(lnRow)("ToolTip") = "No"
                            Complete = "-ไม่ระบุสำนักพิมพ์"

                        Else
                            .Rows(lnRow)("Complete") = My.Resources.Complete16
                            .Rows(lnRow)("ToolTip") = "Yes"
                            ' Reset on the complete path so no note carries over from the previous
                            ' row.
                            Complete = ""
                        End If
                        .Rows(lnRow)("CompleteComment") = Complete
                    Next
                End With

                Return oRetAcqItemCancel
            Else
                ' A database error returns Nothing without a message; callers must test for
                ' Nothing before using the table.
                Return Nothing
            End If

        Catch ex As Exception
            ' The message prefixes "06.0.QueryAcqItemCancel.1" to the DbExecute error text; after
            ' it the function ends without Return and so yields Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", 0, "QueryAcqItemCancel", 1) & oDbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Fetches vendor, bib, register and subscription columns for one register id, limited to
    ''' subscription rows with isfirstregis = 1.
    ''' </summary>
    Public Function QuerySubscriptionDetail(ByVal regid As String) As DataTable
        Dim oRet As New DataTable
        Dim oDbExecute As New Database.DbExecute

        Try
            ' A non-numeric or empty regid throws here and goes straight to the Catch.
            regid = ToSqlNumber(regid)

            If LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select a.vdid,c.*,b.*,d.*,nvl(vdnameeng, vdnameth) as vdname"
                strSQL &= " from lib_acqvendor a, lib_acqsrlsubscription b, "
                ' No lib_acqitem column is selected, but the join yields one row per item of the
                ' bib, and no row at all when the bib has no items.
                strSQL &= " lib_acqbib c, lib_acqsrlregister d, lib_acqitem e"
                strSQL &= " where a.vdid = b.vdid "
                strSQL &= " and b.regid = d.regid"
                strSQL &= " And c.acqbibid = d.acqbibid"
                strSQL &= " And e.acqbibid = d.acqbibid"
                strSQL &= " and b.regid=" & regid & " and b.isfirstregis=1"
            Else

                ' Same query as the English branch except that vdname prefers the Thai vendor
                ' name.
                strSQL = "select a.vdid,c.*,b.*,d.*,nvl(vdnameth, vdnameeng) as vdname"
                strSQL &= " from lib_acqvendor a, lib_acqsrlsubscription b, "
                strSQL &= " lib_acqbib c, lib_acqsrlregister d, lib_acqitem e"
                strSQL &= " where a.vdid = b.vdid "
                strSQL &= " and b.regid = d.regid"
                strSQL &= " And c.acqbibid = d.acqbibid"
                strSQL &= " And e.acqbibid = d.acqbibid"
                strSQL &= " and b.regid=" & regid & " and b.isfirstregis=1"

            End If

            oRet = oDbExecute.GetRows(strSQL)

            ' As in QueryAcqItemCancel, Nothing means the database reported an error.
            If oDbExecute.GetError = "" Then
                Return oRet
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Shows the error text with a code built from formID; the function then falls through
            ' and returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & oDbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
End Class
