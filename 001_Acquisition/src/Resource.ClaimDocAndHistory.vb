' Builds the data for claim documents sent to acquisition vendors and lists past claims.
' QueryClaimDoc joins a claim's items with order, bibliographic, priority, vendor and document
' template rows, then adds display columns and recomputes totals in memory. QueryClaimHistory
' lists claim headers filtered by location, vendor and claim id. Both write SQL into the shared
' strSQL field, run it through a new DbExecute, and return Nothing when the executor reports an
' error. On an exception, a coded message box is shown and the function falls through to return
' Nothing.
Imports BelsaVik
Imports BelsaVik.LocalSettings
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports System.ServiceModel

Partial Public Class Resource

    ''' <summary>
    ''' docid is matched against the claim id, docname against the template's docabb and type
    ''' against its doctype. The location comes from LibConfig.LocationID, not from a parameter, so
    ''' only the current location's template is used.
    ''' </summary>
    Public Function QueryClaimDoc(ByVal docid As String, ByVal docname As String, ByVal type As Integer) As DataTable
        Dim dt As New DataTable
        Dim exe As New DbExecute
        Try
            strSQL = " select i.acqbibid,"
            ' Grouping by acqbibid together with price, netprice and discount folds claimed items
            ' that share a title and the same prices into one row. For example, three items of one
            ' bib at price 100 give one row with qty 3.
            strSQL &= " count(i.acqbibid) as qty,"
            strSQL &= "  bib.title"
            strSQL &= " ||' / '"
            strSQL &= " || bib.author as itemtitle,"
            strSQL &= " bib.isbn,"
            strSQL &= " bib.year,"
            strSQL &= " bib.edition,"
            strSQL &= " i.price,i.netprice,i.discount,"
            strSQL &= " bib.repeatflag,"
            strSQL &= " pr.prioname,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,v.vdmail,"
            strSQL &= " bib.patronid,"
            strSQL &= " a.orderid,"
            strSQL &= " a.ordernumber,"
            strSQL &= " d.tel,"
            strSQL &= " d.subject,"
            strSQL &= " d.patron,"
            strSQL &= " d.locationid,"
            strSQL &= " d.footer,"
            strSQL &= " d.fax,"
            strSQL &= " d.doctype,"
            strSQL &= " d.docname,"
            strSQL &= " d.docid,"
            strSQL &= " d.body, a.totalmoney,d.position"
            strSQL &= " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
            strSQL &= " ,c.claimid,c.claimcreatedate,c.createofficer"
            strSQL &= " from lib_acqorder a,"
            strSQL &= " lib_acqorderitem ai,"
            strSQL &= "  lib_acqitem i,"
            strSQL &= " lib_acqbib bib,"
            strSQL &= "  lib_acqprio pr,"
            strSQL &= "  lib_acqvendor v,"
            strSQL &= " lib_acqdocumenttemplate d"
            strSQL &= " ,lib_acqclaimdoc c"
            strSQL &= " ,lib_acqclaimitem ci"
            strSQL &= " where(a.orderid = ai.orderid)"
            strSQL &= " and ai.acqitemid    = i.acqitemid"
            strSQL &= " and i.acqbibid      = bib.acqbibid"
            strSQL &= " and pr.prioid       = bib.prioid"
            strSQL &= " and c.vdid = v.vdid"
            ' Doubling single quotes keeps the claim id inside the SQL string literal.
            strSQL &= " and c.claimid='" & Replace(docid, "'", "''") & "'"
            strSQL &= " and c.claimid=ci.claimid"
            strSQL &= " and ci.acqitemid=ai.acqitemid"
            strSQL &= " and c.orderid=a.orderid"
            strSQL &= " and d.docabb         ='" & Replace(docname, "'", "''") & "'"
            strSQL &= " and d.doctype=" & type
            strSQL &= " and d.locationid=" & LibConfig.LocationID
            ' Every non-aggregate expression in the select list must appear again here, including
            ' the concatenated title and the nvl vendor name, so any change to the select list
            ' needs the same change in this clause.
            strSQL &= " group by i.acqbibid,"
            strSQL &= " bib.title"
            strSQL &= "  ||' / '"
            strSQL &= "  || bib.author,"
            strSQL &= "  bib.isbn,"
            strSQL &= "  bib.year,"
            strSQL &= "  bib.edition,"
            strSQL &= "  i.price,i.netprice,i.discount,"
            strSQL &= "  bib.repeatflag,"
            strSQL &= "  pr.prioname,"
            strSQL &= "  nvl(v.vdnameth, v.vdnameeng),v.vdmail,"
            strSQL &= "  bib.patronid,"
            strSQL &= "  a.orderid,"
            strSQL &= " a.ordernumber,"
            strSQL &= " d.tel,"
            strSQL &= "  d.subject,"
            strSQL &= " d.patron,"
            strSQL &= "  d.locationid,"
            strSQL &= " d.footer,"
            strSQL &= " d.fax,"
            strSQL &= " d.doctype,"
            strSQL &= "  d.docname,"
            strSQL &= "  d.docid,"
            strSQL &= "   d.body, a.totalmoney,d.position"
            strSQL &= " ,v.vdprovince,v.vdaddrth,v.vdpostcode,v.vdfax,v.vdtel,v.vdcontectperson"
            strSQL &= " ,c.claimid,c.claimcreatedate,c.createofficer"
            ' Sorts by the select alias itemtitle rather than by the concatenation itself.
            strSQL &= "  order by  itemtitle"
            dt = exe.GetRows(strSQL)
            ' An empty GetError means the query succeeded.
            If exe.GetError = "" Then
                ' These columns are added after the query and even when no rows came back, so
                ' callers can rely on the schema.
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("sumqty", GetType(Double))
                If dt.Rows.Count > 0 Then
                    With dt
                        Dim sumQty As Integer = 0
                        Dim sumTotal As Double = 0
                        Dim i As Integer
                        For i = 0 To dt.Rows.Count - 1
                            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' The raw claim date is overwritten in place with its converted
                            ' long-date form.
                            .Rows(i)("claimcreatedate") = objClass.ConvertLongDate(.Rows(i)("claimcreatedate").ToString)
                            sumQty += CInt(.Rows(i)("qty").ToString)
                            ' An empty netprice falls back to price so the total has a value. For
                            ' example, price 250, empty netprice and qty 2 add 500 to sumTotal.
                            If .Rows(i)("netprice").ToString = "" Then
                                .Rows(i)("netprice") = .Rows(i)("price")
                            End If
                            ' The order's stored totalmoney is not used; the total is rebuilt only
                            ' from the claimed rows.
                            sumTotal += CDbl(.Rows(i)("netprice").ToString) * CInt(.Rows(i)("qty").ToString)
                        Next
                        ' A second pass is needed because the sums are known only after every row
                        ' has been read. Each row then carries the same sumqty and totalmoney, so
                        ' a report can take them from any row.
                        For i = 0 To dt.Rows.Count - 1
                            .Rows(i)("sumqty") = sumQty
                            .Rows(i)("totalmoney") = sumTotal
                        Next
                    End With
                End If
                Return dt
            Else
                ' Callers must check for Nothing, which marks a failed query.
                Return Nothing
            End If
        Catch ex As Exception
            ' The shown reference joins "06", the form id, 63 and 1 with dots.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 63, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function
    ''' <summary>
    ''' A locationid or vdid of "9999" or empty adds no filter for that field, and an empty docid
    ''' returns every claim that matches.
    ''' </summary>
    Public Function QueryClaimHistory(ByVal locationid As String, ByVal vdid As String, ByVal docid As String) As DataTable
        Dim dt As New DataTable
        Dim exe As New DbExecute
        Try
            ' The branches differ only in which vendor name nvl prefers: English first under the
            ' "en" culture, Thai first otherwise.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select distinct c.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
                strSQL &= " from lib_acqclaimdoc c,lib_acqvendor v,lib_acqitem i,lib_acqclaimitem ci"
                strSQL &= " where c.vdid = v.vdid"
                ' Joining through claim items lets the location filter test each item's location.
                ' Because of this join, a claim with several items would repeat, and distinct
                ' folds those repeats back to one row per claim.
                strSQL &= " and ci.claimid=c.claimid and ci.acqitemid=i.acqitemid"
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & Replace(locationid, "'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and c.vdid='" & Replace(vdid, "'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and c.claimid='" & Replace(docid, "'", "''") & "'"
                End If
            Else
                strSQL = "select distinct c.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                strSQL &= " from lib_acqclaimdoc c,lib_acqvendor v,lib_acqitem i,lib_acqclaimitem ci"
                strSQL &= " where c.vdid = v.vdid"
                strSQL &= " and ci.claimid=c.claimid and ci.acqitemid=i.acqitemid"
                If locationid <> "9999" And locationid <> "" Then
                    strSQL &= " and i.locationid='" & Replace(locationid, "'", "''") & "'"
                End If
                If vdid <> "9999" And vdid <> "" Then
                    strSQL &= " and c.vdid='" & Replace(vdid, "'", "''") & "'"
                End If
                If docid <> "" Then
                    strSQL &= " and c.claimid='" & Replace(docid, "'", "''") & "'"
                End If
            End If
            dt = exe.GetRows(strSQL)
            If exe.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Same message format as the claim document query, with 64 in place of 63.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 64, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

End Class
