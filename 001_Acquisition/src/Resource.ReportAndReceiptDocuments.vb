' Builds Oracle queries for acquisition report documents, receipt lists, invoice numbering and
' examination documents, and returns each result as a DataTable or a string. Every query method
' puts its SQL into the class-level strSQL, runs it through a new BelsaVik DbExecute, and checks
' GetError or the row count to choose between the result and Nothing. Any exception shows a
' message box and then returns the type's default, Nothing. The error code in each box combines
' formId with a per-method number (55 to 59), so a report traces back to the method that failed.
Imports Acquisition.clsControl
Imports Acquisition.clsUser
Imports WALAI

Partial Public Class Resource

    ''' <summary>
    ''' Lists report documents, optionally limited to one location and one document id, newest id
    ''' first. An empty locationid or "9999" skips the location filter, and an empty docid skips the
    ''' document filter. On a database error the result is Nothing, not an empty table.
    ''' </summary>
    Public Function Query_ReportDoc(locationid As String, docid As String) As DataTable

        Dim dtResult As New DataTable
        Dim objDb As New BelsaVik.Database.DbExecute

        Try


            ' strSQL is shared by every method here, so each query starts with an assignment
            ' rather than an append, which drops any text left from an earlier call.
            strSQL = "select d.docid,d.memberid,d.createdate,d.printflag,d.sendmailflag,d.createofficer,d.doctype"
            ' The item and bib joins are needed only so the location filter can reach
            ' i.locationid. Each document then comes back once per item, which the group by below
            ' undoes.
            strSQL &= " from lib_acqreportdoc d,"
            strSQL &= " lib_acqreportdocitem di,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib b"
            strSQL &= " where d.docid = di.docid"
            strSQL &= " and di.acqitemid=i.acqitemid"
            strSQL &= " and i.acqbibid  =b.acqbibid"


            If locationid <> "9999" And locationid <> "" Then

                strSQL &= " and i.locationid='" & Replace(locationid, "'", "''") & "'"

            End If

            If docid <> "" Then

                strSQL &= " and d.docid = '" & Replace(docid, "'", "''") & "'"

            End If

            ' Grouping on every selected document column collapses the per-item rows, so a
            ' document with three items appears once.
            strSQL &= " group by d.docid,d.memberid,d.createdate,d.printflag,d.sendmailflag,d.createofficer,d.doctype"
            strSQL &= " order by d.docid desc"
            dtResult = objDb.GetRows(strSQL)

            If objDb.GetError = "" Then

                Query_ReportDoc = dtResult
                Exit Function
            Else
                Query_ReportDoc = Nothing
                Exit Function
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 55, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function


    ''' <summary>
    ''' Returns the lines of one report document, one row per distinct bib, price, publisher,
    ''' status, suggester and priority combination, with qty counting the items in each group. Rows
    ''' are ordered by priority weight, then title.
    ''' </summary>
    Public Function Query_ReportDocItem(docid As String) As DataTable

        Dim dtResult As New DataTable
        Dim objDb As New BelsaVik.Database.DbExecute

        Try

            ' Both branches return the same column names, pcsdetailthai included, so callers read
            ' one schema. The "en" culture prefers English names and falls back to Thai through
            ' nvl. Any other culture prefers Thai, and here the status and priority names have no
            ' fallback.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then

                strSQL = "select count(di.acqitemid) as qty,"
                strSQL &= " b.acqbibid, b.title,b.year,b.edition,"
                strSQL &= " b.title ||' / '|| b.author as itemtitle,"
                strSQL &= " i.netprice,i.price,b.isbn,b.prioid,b.repeatflag,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= " pt.fnameeng || ' '|| pt.lnameeng as usersuggest ,"
                strSQL &= " d.docid,d.memberid,d.body,d.subject,"
                strSQL &= " nvl(pr.prionameeng,pr.prioname) as prioname, pr.weight"
                strSQL &= " from lib_acqreportdoc d,"
                strSQL &= " lib_acqreportdocitem di,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u,"
                strSQL &= " lib_acqprio pr"
                strSQL &= " where d.docid = di.docid"
                strSQL &= " and di.acqitemid =i.acqitemid"
                strSQL &= " and i.acqbibid   =b.acqbibid"
                strSQL &= " and b.publisherid=v.vdid"
                strSQL &= " and di.processid =p.pcsid"
                ' The lib_ptuser join keeps only suggesting patrons who also have a user row. A
                ' patron without one drops the whole line from the result.
                strSQL &= " and b.patronid   =pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and pr.prioid         = b.prioid"
                strSQL &= " and d.docid      ='" & Replace(docid, "'", "''") & "'"
                strSQL &= " group by b.acqbibid, b.title,b.year,b.edition,"
                strSQL &= " b.title ||' / '|| b.author ,"
                strSQL &= " i.netprice,i.price,b.isbn,b.prioid,b.repeatflag,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth) ,"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= " pt.fnameeng || ' '|| pt.lnameeng  ,"
                strSQL &= " d.docid,d.memberid,d.body,d.subject,"
                strSQL &= " nvl(pr.prionameeng,pr.prioname), pr.weight"
                ' Ordering by pr.weight first groups the lines by priority before the alphabetical
                ' title order.
                strSQL &= " order by pr.weight ,b.title"
            Else
                strSQL = "select count(di.acqitemid) as qty,"
                strSQL &= " b.acqbibid, b.title,b.year,b.edition,"
                strSQL &= " b.title ||' / '|| b.author as itemtitle,"
                strSQL &= " i.netprice,i.price,b.isbn,b.prioid,b.repeatflag,"
                strSQL &= " nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai || ' '|| pt.lnamethai as usersuggest ,"
                strSQL &= " d.docid,d.memberid,d.body,d.subject,"
                strSQL &= " pr.prioname, pr.weight"
                strSQL &= " from lib_acqreportdoc d,"
                strSQL &= " lib_acqreportdocitem di,"
                strSQL &= " lib_acqitem i,"
                strSQL &= " lib_acqbib b ,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u,"
                strSQL &= " lib_acqprio pr"
                strSQL &= " where d.docid = di.docid"
                strSQL &= " and di.acqitemid =i.acqitemid"
                strSQL &= " and i.acqbibid   =b.acqbibid"
                strSQL &= " and b.publisherid=v.vdid"
                strSQL &= " and di.processid =p.pcsid"
                strSQL &= " and b.patronid   =pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and pr.prioid         = b.prioid"
                strSQL &= " and d.docid      ='" & Replace(docid, "'", "''") & "'"
                strSQL &= " group by b.acqbibid, b.title,b.year,b.edition,"
                strSQL &= " b.title ||' / '|| b.author ,"
                strSQL &= " i.netprice,i.price,b.isbn,b.prioid,b.repeatflag,"
                strSQL &= " nvl(v.vdnameth,v.vdnameeng) ,"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai || ' '|| pt.lnamethai  ,"
                strSQL &= " d.docid,d.memberid,d.body,d.subject,"
                strSQL &= " pr.prioname, pr.weight"
                strSQL &= " order by pr.weight ,b.title"
            End If

            dtResult = objDb.GetRows(strSQL)

            If objDb.GetError = "" Then

                Query_ReportDocItem = dtResult
                Exit Function
            Else
                Query_ReportDocItem = Nothing
                Exit Function
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 56, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Lists the items of one bib that are in a given process status, each item row carrying its
    ''' bib's aggregated details. This method runs the query on its own open connection with bound
    ''' parameters instead of GetRows. It returns Nothing when no row matches, when the connection
    ''' fails to open, or when an exception occurs.
    ''' </summary>
    Public Function QueryBIBandITEMRecepit(status As String, ByVal acqbibid As String, ByRef Comm As Oracle.ManagedDataAccess.Client.OracleCommand) As DataTable

        Dim dtResult As New DataTable
        Dim objDb As New BelsaVik.Database.DbExecute

        Try
            ' Subquery a holds one aggregated row per bib and price group. Subquery item holds one
            ' row per matching item. Joining them on acqbibid repeats the bib details for every
            ' item and adds acqitemid. For example, two items at a single price give two rows,
            ' each with qty 2.
            strSQL = "select  * from"
            strSQL &= " (select bib.acqbibid,count(i.acqitemid) as qty,bib.title,bib.author,"
            strSQL &= " bib.title ||' / '|| bib.author as itemtitle,"
            strSQL &= "  bib.isbn,bib.year,bib.edition,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,"
            strSQL &= " p.pcsdetailthai,"
            strSQL &= " pt.fnamethai || ' '|| pt.lnamethai as usersuggest ,"
            strSQL &= " bib.repeatflag,i.price,pr.prioname"
            strSQL &= " from lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,"
            strSQL &= " lib_acqprio pr"
            strSQL &= " where bib.publisherid = v.vdid"
            strSQL &= " and i.processid       = p.pcsid"
            strSQL &= " and bib.patronid      = pt.memberid"
            strSQL &= " and i.acqbibid        = bib.acqbibid"
            strSQL &= " and pr.prioid         = bib.prioid"
            strSQL &= " and i.processid       = :pstatus"
            strSQL &= " and i.acqbibid=:pacqbibid"
            strSQL &= " group by bib.acqbibid,"
            strSQL &= " bib.title,"
            strSQL &= " bib.author,"
            strSQL &= " bib.title ||' / '|| bib.author,"
            strSQL &= "  bib.isbn,bib.year,bib.edition,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng),"
            strSQL &= " p.pcsdetailthai,"
            strSQL &= " pt.fnamethai || ' '|| pt.lnamethai  ,"
            strSQL &= " bib.repeatflag,i.price,pr.prioname ) a,"
            strSQL &= " ( select i.acqitemid,b.acqbibid"
            strSQL &= "  from lib_acqitem i,"
            strSQL &= " lib_acqbib b"
            strSQL &= " where i.processid       = :pstatus"
            strSQL &= " and i.acqbibid=:pacqbibid"
            strSQL &= " and i.acqbibid    =b.acqbibid) item"
            strSQL &= " where a.acqbibid=item.acqbibid"


            If objDb.OpenConn Then

                Dim da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, objDb.Conn)
                ' Each placeholder appears twice in the SQL. Binding by name lets the two
                ' parameters fill all four occurrences; positional binding, the Oracle default,
                ' would expect four parameters in order.
                da.SelectCommand.BindByName = True
                da.SelectCommand.Parameters.Add("pstatus", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = status
                da.SelectCommand.Parameters.Add("pacqbibid", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2).Value = acqbibid
                da.Fill(dtResult)

                ' Unlike the other query methods, an empty result here becomes Nothing, so callers
                ' test for Nothing rather than for zero rows.
                If dtResult.Rows.Count > 0 Then

                    QueryBIBandITEMRecepit = dtResult
                    Exit Function
                Else
                    QueryBIBandITEMRecepit = Nothing
                    Exit Function
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 57, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The Finally block closes the connection opened above on every path, including the
            ' early Exit Function returns and exceptions.
            objDb.CloseConn()
        End Try

    End Function


    ''' <summary>
    ''' Produces the next invoice id as a two-digit budget-year prefix followed by a running number.
    ''' The running number restarts at 0001 when the year prefix changes. An empty budget year
    ''' returns "".
    ''' </summary>
    Public Function Gen_INVOICEID() As String

        Dim id As String = ""
        Dim curyear As String = ""
        Dim objDb As New BelsaVik.Database.DbExecute

        Try

            ' nvl turns an empty invoice table into 0, which falls through to the first id of the
            ' year below.
            strSQL = "select nvl(max(invid),0) from lib_acqinvoice"
            id = objDb.GetResult(strSQL)

            curyear = objPolicy.QueryCurBudgetYear
            If curyear <> "" Then
                ' Only the third and fourth characters of the budget year are kept, so the year
                ' string must be at least four characters long or Substring throws.
                curyear = curyear.Substring(2, 2)
                If Not IsDBNull(id) AndAlso CInt(id) > 0 Then
                    ' Worked example with a prefix of "24": a maximum of 240017 gives 240018,
                    ' whose leading "24" matches, so it is kept. A maximum of 230099 gives 230100,
                    ' whose leading "23" differs, so the id restarts at 240001.
                    id = CInt(id) + 1
                    If Mid(id, 1, 2) <> curyear Then
                        id = curyear & "0001"
                    End If
                Else
                    id = curyear & "0001"
                End If
                Gen_INVOICEID = id
                Exit Function
            Else
                Gen_INVOICEID = ""
                Exit Function
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 58, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Builds the rows for an examination document: one row per bib and price group under
    ''' examination number docid, joined to the document template chosen by abbreviation, type and
    ''' the configured location. Four text columns are added and filled per row: the server date, a
    ''' converted examination date, and two per-bib counts. On a database error the result is
    ''' Nothing.
    ''' </summary>
    Public Function QueryExaimDoc(ByVal docid As String, ByVal docname As String, ByVal type As Integer) As DataTable

        Dim dtResult As New DataTable
        Dim objDb As New BelsaVik.Database.DbExecute

        Try
            strSQL = "select count(i.acqitemid) as qty, b.acqbibid,e.excno,e.excteamid,e.excdate"
            strSQL &= " ,b.title || ' / ' || b.author as itemtitle,b.isbn "
            strSQL &= " ,nvl(i.netprice,0)    as reqprice"
            strSQL &= " ,nvl(e.price,0) as recprice"
            strSQL &= ",d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
            strSQL &= " from lib_acqbib b,lib_acqitem i,lib_acqexamine e"
            strSQL &= ",lib_acqdocumenttemplate d"
            strSQL &= " where i.acqbibid = b.acqbibid"
            strSQL &= " and e.acqitemid =i.acqitemid"
            strSQL &= " and e.excno = '" & Replace(docid, "'", "''") & "'"
            strSQL &= " and d.docabb='" & Replace(docname, "'", "''") & "'"
            ' type is an Integer and LocationID is appended without quotes, so both are compared
            ' as numbers.
            strSQL &= " and d.doctype=" & type
            strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
            strSQL &= " group by b.acqbibid,e.excno,e.excteamid,e.excdate"
            strSQL &= " ,b.title || ' / ' ||  b.author ,b.isbn "
            strSQL &= " ,nvl(i.netprice,0)  "
            strSQL &= " ,nvl(e.price,0)"
            strSQL &= ",d.docname,d.subject,d.body,d.footer,d.patron,d.position,d.tel,d.fax"
            strSQL &= "  order by b.title || ' / ' || b.author"

            dtResult = objDb.GetRows(strSQL)


            If objDb.GetError = "" Then
                ' The four columns are added even when no row is returned, so callers always see
                ' the same schema. estatus is added but left empty.
                dtResult.Columns.Add("serverdate", GetType(String))
                dtResult.Columns.Add("estatus", GetType(String))
                dtResult.Columns.Add("quantity", GetType(String))
                dtResult.Columns.Add("recqty", GetType(String))
                Dim str, str1 As String
                str = ""
                str1 = ""
                If dtResult.Rows.Count > 0 Then
                    With dtResult

                        For i As Integer = 0 To dtResult.Rows.Count - 1


                            ' Every row gets the same server date. GetServerDateTime is called
                            ' once per row and each value is passed through ConvertLongDate, as is
                            ' EXCDATE, which is rewritten in place.
                            .Rows(i).Item("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            .Rows(i).Item("EXCDATE") = objClass.ConvertLongDate(.Rows(i).Item("EXCDATE").ToString())

                        Next


                        ' quantity counts every examined item of the bib under this examination
                        ' number, across all prices. When a bib is split into several rows by
                        ' price, quantity can therefore exceed that row's qty.
                        For j As Integer = 0 To dtResult.Rows.Count - 1

                            strSQL = " select count(e.acqitemid) as quantity"
                            strSQL &= " from lib_acqitem i,lib_acqexamine e"
                            strSQL &= " where i.acqitemid = e.acqitemid"
                            strSQL &= " and e.excno = '" & Replace(docid, "'", "''") & "'"
                            ' acqbibid is appended without quotes, so it is compared as a number.
                            strSQL &= " and i.acqbibid=" & dtResult.Rows(j).Item("acqbibid").ToString()

                            str = objDb.GetResult(strSQL)
                            dtResult.Rows(j).Item("quantity") = str
                        Next


                        ' recqty repeats the quantity count but keeps only examination rows with
                        ' status 1. It is issued as a separate query per row, so a document with n
                        ' rows makes 2n extra round trips.
                        For k As Integer = 0 To dtResult.Rows.Count - 1

                            strSQL = " select count(e.acqitemid) as quantity"
                            strSQL &= " from lib_acqitem i,lib_acqexamine e"
                            strSQL &= " where i.acqitemid = e.acqitemid"
                            strSQL &= " and e.excno = '" & Replace(docid, "'", "''") & "'"
                            strSQL &= " and e.status=1"
                            strSQL &= " and i.acqbibid=" & dtResult.Rows(k).Item("acqbibid").ToString()

                            str1 = objDb.GetResult(strSQL)
                            dtResult.Rows(k).Item("recqty") = str1
                        Next
                    End With
                End If

                QueryExaimDoc = dtResult
                Exit Function
            Else
                ' There is no Exit Function here, so control falls through to End Function and
                ' returns the Nothing assigned above.
                QueryExaimDoc = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 59, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

End Class
