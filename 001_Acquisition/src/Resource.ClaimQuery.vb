' Reads acquisition claim data from Oracle: which orders are due for a delivery claim, which
' grouped items belong to given orders, and the next claim document number. Each query method
' builds its SQL text in the shared strSQL field, runs it through a fresh DbExecute, and returns
' the DataTable only when GetError is empty, otherwise Nothing. On an exception a warning box is
' shown, and the function ends without a Return, so the caller also gets Nothing. The choice of
' English or Thai name columns follows LocalSettings.Default.SysCulture, and the due-date filter
' compares against the shared _CREATEDATE value.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database.DbExecute
Imports BelsaVik.Database.SQLParam
Imports BelsaVik
Imports System.ServiceModel
Imports Acquisition.ExchangeSrv


Partial Public Class Resource

    ''' <summary>
    ''' 09/2561
    ''' </summary>
    Public Function QueryClaim(locationid As String, vdid As String, docid As String) As DataTable
        ' Stays an empty table until GetRows replaces it, but it is returned only when GetRows
        ' reports no error.
        Dim dt As New DataTable
        Dim objExec As New DbExecute
        ' Number of days after the order date at which items of type 4 become claimable; it is
        ' spliced into the SQL as a plain number.
        Dim claimperiod As String = ""
        Try
            strSQL = "select claimperiod from lib_acqclaimpolicy"
            claimperiod = objExec.GetResult(strSQL)
            ' An empty policy result becomes "0", so the spliced expression stays valid SQL
            ' ("+0"), and type 4 orders are due on their order date.
            If claimperiod = "" Then
                claimperiod = "0"
            End If
            ' Both branches build the same two-part query. They differ only in which vendor name
            ' nvl tries first: English then Thai for "en", Thai then English otherwise.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' First half covers items of type 2 that have a selected response (selectflag=1).
                ' Their claim date is the order date plus that response's transfertime in days, in
                ' Buddhist-era yyyymmdd. Example: order 25610901 with transfertime 15 gives
                ' 25610916.
                strSQL = "select count(oi.acqitemid) as qty,o.orderid,o.orderdate,nvl(v.vdnameeng,v.vdnameth) as vdname,i.vdid,i.acqtypeid"
                strSQL &= " , to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''') as claimdate"
                strSQL &= " from lib_acqresponse r,lib_acqitem i"
                strSQL &= " ,lib_acqorder o,lib_acqorderitem oi,lib_acqvendor v"
                strSQL &= " where r.acqitemid=i.acqitemid"
                strSQL &= " and r.selectflag=1"
                strSQL &= " and i.examineflag is null"
                strSQL &= " and i.acqtypeid=2"
                strSQL &= " and oi.acqitemid=i.acqitemid"
                strSQL &= " and oi.orderid=o.orderid"
                strSQL &= " and i.vdid=v.vdid"
                strSQL &= " and o.claimflag is null"
                ' This is a string comparison, which matches date order only because both sides
                ' are eight-digit yyyymmdd. It therefore works only when _CREATEDATE uses the same
                ' Buddhist-era format.
                strSQL &= " and  '" & _CREATEDATE & "' >= to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''') "
                ' "9999" and "" both mean "all" for location and vendor; an empty docid means "all
                ' orders". Embedded quotes are doubled so the value stays one SQL literal.
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & locationid.Replace("'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and i.vdid='" & vdid.Replace("'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and o.orderid='" & docid.Replace("'", "''") & "'"
                End If
                strSQL &= " group by o.orderid,o.orderdate,nvl(v.vdnameeng,v.vdnameth),i.vdid,i.acqtypeid ,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                ' UNION also removes identical rows that appear in both halves.
                strSQL &= " union "
                ' Second half covers items of type 4. It uses no response row, and the claim date
                ' is order date plus the policy claimperiod read above.
                strSQL &= " select count(oi.acqitemid) as qty,o.orderid,o.orderdate,nvl(v.vdnameeng,v.vdnameth) as vdname,i.vdid,i.acqtypeid"
                strSQL &= " ,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+" & claimperiod & ", 'yyyymmdd', 'nls_calendar=''thai buddha''') as claimdate"
                strSQL &= " from lib_acqorder o,lib_acqorderitem oi"
                strSQL &= " ,lib_acqitem i,lib_acqvendor v"
                strSQL &= " where oi.acqitemid=i.acqitemid"
                strSQL &= " and i.examineflag is null"
                strSQL &= " and i.acqtypeid=4"
                strSQL &= " and oi.orderid=o.orderid"
                strSQL &= " and i.vdid=v.vdid"
                strSQL &= " and o.claimflag is null"
                strSQL &= " and '" & _CREATEDATE & "' >= to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+" & claimperiod & ", 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & locationid.Replace("'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and i.vdid='" & vdid.Replace("'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and o.orderid='" & docid.Replace("'", "''") & "'"
                End If
                strSQL &= " group by o.orderid,o.orderdate,nvl(v.vdnameeng,v.vdnameth),i.vdid,i.acqtypeid,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+30, 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                ' ORDER BY after the UNION sorts the combined result by the orderid output column.
                strSQL &= " order by orderid"
            Else
                ' Thai-culture copy of the query above; any change to the filters or grouping must
                ' be made in both branches.
                strSQL = "select count(oi.acqitemid) as qty,o.orderid,o.orderdate,nvl(v.vdnameth,v.vdnameeng) as vdname,i.vdid,i.acqtypeid"
                strSQL &= " , to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''') as claimdate"
                strSQL &= " from lib_acqresponse r,lib_acqitem i"
                strSQL &= " ,lib_acqorder o,lib_acqorderitem oi,lib_acqvendor v"
                strSQL &= " where r.acqitemid=i.acqitemid"
                strSQL &= " and r.selectflag=1"
                strSQL &= " and i.examineflag is null"
                strSQL &= " and i.acqtypeid=2"
                strSQL &= " and oi.acqitemid=i.acqitemid"
                strSQL &= " and oi.orderid=o.orderid"
                strSQL &= " and i.vdid=v.vdid"
                strSQL &= " and o.claimflag is null"
                strSQL &= " and  '" & _CREATEDATE & "' >= to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''') "
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & locationid.Replace("'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and i.vdid='" & vdid.Replace("'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and o.orderid='" & docid.Replace("'", "''") & "'"
                End If
                strSQL &= " group by o.orderid,o.orderdate,nvl(v.vdnameth,v.vdnameeng),i.vdid,i.acqtypeid ,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+r.transfertime, 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                strSQL &= " union "
                strSQL &= " select count(oi.acqitemid) as qty,o.orderid,o.orderdate,nvl(v.vdnameth,v.vdnameeng) as vdname,i.vdid,i.acqtypeid"
                strSQL &= " ,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+" & claimperiod & ", 'yyyymmdd', 'nls_calendar=''thai buddha''') as claimdate"
                strSQL &= " from lib_acqorder o,lib_acqorderitem oi"
                strSQL &= " ,lib_acqitem i,lib_acqvendor v"
                strSQL &= " where oi.acqitemid=i.acqitemid"
                strSQL &= " and i.examineflag is null"
                strSQL &= " and i.acqtypeid=4"
                strSQL &= " and oi.orderid=o.orderid"
                strSQL &= " and i.vdid=v.vdid"
                strSQL &= " and o.claimflag is null"
                strSQL &= " and '" & _CREATEDATE & "' >= to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+" & claimperiod & ", 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & locationid.Replace("'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and i.vdid='" & vdid.Replace("'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and o.orderid='" & docid.Replace("'", "''") & "'"
                End If
                strSQL &= " group by o.orderid,o.orderdate,nvl(v.vdnameth,v.vdnameeng),i.vdid,i.acqtypeid,to_char(to_date(o.orderdate, 'yyyymmdd', 'nls_calendar=''thai buddha''')+30, 'yyyymmdd', 'nls_calendar=''thai buddha''')"
                strSQL &= " order by orderid"
            End If

            ' GetRows and GetError come from the same DbExecute instance, so the error check
            ' refers to this query.
            dt = objExec.GetRows(strSQL)
            If objExec.GetError() = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' The message starts with a dotted code built from "06", formId and the numbers given
            ' here. After the box, the function returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 60, 1}) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' 09/2561 get acqitem
    ''' </summary>
    Public Function QueryAcqitemByPODocClaim(poid As String, Optional acqtype As String = "", Optional processid As String = "") As DataTable
        ' Lists the items of one or more orders, one row per distinct combination of bib record,
        ' unit policy, budget and price fields, with qty counting the matching items. acqtype and
        ' processid narrow the rows only when non-empty.
        Dim objExec As New DbExecute
        Dim dt As New DataTable
        Try
            ' For "en" the English priority, vendor, unit and type names are tried first. The
            ' English unit name is aliased as unitnamethai, so callers read the same column name
            ' in either culture.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                ' Title and author are joined as "title / author" into itemtitle, and the same
                ' expression is repeated in GROUP BY and ORDER BY.
                strSQL = "select i.acqbibid,"
                strSQL &= " count(i.acqbibid) as qty,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.year,"
                strSQL &= " bib.edition,"
                strSQL &= " uc.upid, uc.budgetid, bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname) as prioname, nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " ,u.unitnameeng as unitnamethai,i.price,i.netprice,i.discount"
                strSQL &= " ,nvl(t.acqtypeeng,t.acqtypedesc) as acqtypedesc"
                strSQL &= " from lib_acqorder a,"
                strSQL &= " lib_acqorderitem ai,"
                strSQL &= " lib_acqitem i,lib_acqbib bib,"
                strSQL &= " lib_acqunitpolicy uc,"
                strSQL &= " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v,lib_acqunit u"
                strSQL &= " ,lib_acqtype t"
                ' All joins are inner joins. An item is dropped if its unit policy, policy user in
                ' lib_ptmember, priority, publisher vendor, unit or acquisition type has no
                ' matching row, even though no lib_ptmember column is selected.
                strSQL &= " where(a.orderid = ai.orderid)"
                strSQL &= " and ai.acqitemid = i.acqitemid"
                strSQL &= " and i.upid       =uc.upid"
                strSQL &= " and uc.userid    =pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"
                strSQL &= " and bib.publisherid = v.vdid"
                strSQL &= " and u.unitid=uc.unitid"
                ' processid is quoted with embedded quotes doubled, unlike poid and acqtype below.
                If processid <> "" Then
                    strSQL &= " and i.processid='" & processid.Replace("'", "''") & "'"
                End If
                ' poid goes into the IN list unquoted, so the caller supplies a ready-made,
                ' non-empty comma list, e.g. "'A1','A2'". An empty value leaves "in()", which is
                ' not valid SQL.
                strSQL &= " and a.orderid in(" & poid & ")"
                strSQL &= " and i.acqtypeid=t.acqtypeid"
                ' acqtype is likewise a ready-made list, e.g. "2,4".
                If acqtype <> "" Then
                    strSQL &= " and i.acqtypeid in(" & acqtype & ")"
                End If
                strSQL &= " group by i.acqbibid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.year,"
                strSQL &= " bib.edition,"
                strSQL &= " uc.upid,uc.budgetid,bib.repeatflag, bib.repeatnote,nvl(pr.prionameeng,pr.prioname), nvl(v.vdnameeng,v.vdnameth),u.unitnameeng,i.price,i.netprice,i.discount"
                strSQL &= " ,nvl(t.acqtypeeng,t.acqtypedesc)"
                strSQL &= " order by "
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author "
            Else
                ' Thai-culture copy; here prioname, unitnamethai and acqtypedesc are read
                ' directly, with no English fallback.
                strSQL = "select i.acqbibid,"
                strSQL &= " count(i.acqbibid) as qty,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.year,"
                strSQL &= " bib.edition,"
                strSQL &= " uc.upid, uc.budgetid, bib.repeatflag, bib.repeatnote,pr.prioname, nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " ,u.unitnamethai,i.price,i.netprice,i.discount"
                strSQL &= " ,t.acqtypedesc"
                strSQL &= " from lib_acqorder a,"
                strSQL &= " lib_acqorderitem ai,"
                strSQL &= " lib_acqitem i,lib_acqbib bib,"
                strSQL &= " lib_acqunitpolicy uc,"
                strSQL &= " lib_ptmember pt,lib_acqprio pr,lib_acqvendor v,lib_acqunit u"
                strSQL &= " ,lib_acqtype t"
                strSQL &= " where(a.orderid = ai.orderid)"
                strSQL &= " and ai.acqitemid = i.acqitemid"
                strSQL &= " and i.upid       =uc.upid"
                strSQL &= " and uc.userid    =pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"
                strSQL &= " and bib.publisherid = v.vdid"
                strSQL &= " and u.unitid=uc.unitid"
                If processid <> "" Then
                    strSQL &= " and i.processid='" & processid.Replace("'", "''") & "'"
                End If
                strSQL &= " and a.orderid in(" & poid & ")"
                strSQL &= " and i.acqtypeid=t.acqtypeid"
                If acqtype <> "" Then
                    strSQL &= " and i.acqtypeid in(" & acqtype & ")"
                End If
                strSQL &= " group by i.acqbibid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.year,"
                strSQL &= " bib.edition,"
                strSQL &= " uc.upid,uc.budgetid,bib.repeatflag, bib.repeatnote,pr.prioname, nvl(v.vdnameth,v.vdnameeng),u.unitnamethai,i.price,i.netprice,i.discount"
                strSQL &= " ,t.acqtypedesc"
                strSQL &= " order by "
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author "
            End If

            ' The same GetError rule as in QueryClaim decides between the table and Nothing.
            dt = objExec.GetRows(strSQL)
            If objExec.GetError() = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Same warning format as QueryClaim with its own numbers; the function then returns
            ' Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 61, 1}) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' 09/2561
    ''' </summary>
    Public Function Gen_CLAIMID() As String
        ' Builds the next claim number as a two-digit budget-year prefix followed by a running
        ' count. A new budget year restarts the count at 0001.
        Dim claimid As String = ""
        Dim strNewYears As String = ""
        Dim objExec As New DbExecute
        Try
            ' nvl turns an empty lib_acqclaimdoc into 0, which steers to the first-number branch
            ' below.
            strSQL = "select nvl(max(claimid),0) from lib_acqclaimdoc"
            claimid = objExec.GetResult(strSQL)
            ' The current budget year comes from objPolicy. An empty result makes the method
            ' return "" without producing a number.
            strNewYears = objPolicy.QueryCurBudgetYear()

            If strNewYears <> "" Then
                ' Keeps the third and fourth characters, e.g. "2561" becomes "61". A year string
                ' shorter than four characters throws, and the catch below then returns Nothing.
                strNewYears = strNewYears.Substring(2, 2)

                ' The highest existing id is parsed with CInt. Any positive value is incremented,
                ' and the result is converted back to a string on assignment.
                If Not IsDBNull(claimid) AndAlso CInt(claimid) > 0 Then
                    claimid = CInt(claimid) + 1
                    ' The prefix check keeps the increment only within the same year. Example: max
                    ' 610023 with year "61" gives "610024", but with year "62" it gives "620001".
                    If Mid(claimid, 1, 2) <> strNewYears Then
                        claimid = strNewYears & "0001"
                    End If
                Else
                    ' No earlier claim exists, e.g. year "61" gives "610001".
                    claimid = strNewYears & "0001"
                End If
                ' The number is only computed here, not reserved; nothing is written to
                ' lib_acqclaimdoc by this method.
                Return claimid
            Else
                Return ""
            End If
        Catch ex As Exception
            ' On any exception, including a non-numeric claimid in CInt, a warning is shown and
            ' the function returns Nothing rather than "".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 62, 1}) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

End Class
