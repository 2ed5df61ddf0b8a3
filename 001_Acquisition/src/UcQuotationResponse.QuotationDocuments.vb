' Loads quotation documents from the database into a paged tree grid and counts the vendors each
' quotation was sent to. One of the two query methods must run first. It builds SQL from the
' search controls or from fixed open-quotation conditions, stores the result in the shared Docdt
' table with an added VCOUNT column, and sets rowCount. Load_Doc then reads Docdt and rowCount to
' draw one page of top-level nodes and set the paging controls. CountVendor runs once per row when
' VCOUNT is filled and again for each drawn row. Every method reassigns the shared strSQL field,
' and each catch shows a code whose third part (4 to 8) tells which method failed.
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database

Partial Public Class UcQuotationResponse
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns the vendor rows for one quotation, with the same columns as Query_QuotationDocument,
    ''' but without the location, vendor, flag or date filters.
    ''' </summary>
    Private Function AddChild(ByVal qtid As String) As DataTable
        Try
            ' nvl takes VDNAMETH and falls back to VDNAMEENG only when VDNAMETH is null, whatever
            ' the culture setting.
            strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMETH,vd.VDNAMEENG) as VDNAMETHAI,vd.vdid,q.QTENDDATE,q.QTFLAG"
            strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
            strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
            strSQL &= " where s.qtid = q.qtid"
            strSQL &= " and s.vdid = vd.vdid"
            strSQL &= " AND ql.acqitemid  =i.acqitemid"
            strSQL &= " and ql.qtid=q.qtid"
            ' qtid is appended without quotes, so it must be numeric text or the SQL will not
            ' parse.
            strSQL &= " and q.qtid=" & qtid
            ' Only rows of lib_acqsendquo whose qtflag is 2 are dropped here; rows with every
            ' other flag value are kept.
            strSQL &= " and s.qtflag<>2"
            strSQL &= " ORDER BY q.qtid"

            Dim db = New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            Return dt
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving a function this way returns the default value, so callers receive Nothing
            ' after the warning box.
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Draws page number page (zero-based) from Docdt into dgvQuotation and refreshes the paging
    ''' controls. It relies on Docdt and rowCount as set by the last query method.
    ''' </summary>
    Private Sub Load_Doc(ByVal page As Integer)

        Try

            Dim vendorName As String = ""
            pageNo = page
            pageRow = cmbListNum.SelectedItem
            ' For example, rowCount 23 with 10 rows per page gives Ceiling(2.3) = 3 pages. With
            ' rowCount 0, pageCount is 0 and the label shows "/0".
            pageCount = Math.Ceiling(rowCount / pageRow)

            ' A single image instance is created per call and shared by the Colcomplete cell of
            ' every row on the page.
            Dim imgComplete As Image = objClass.createTransparentImage()

            If Docdt Is Nothing OrElse Docdt.Rows.Count = 0 Then
                dgvQuotation.Rows.Clear()
            Else
                dgvQuotation.Rows.Clear()
                ' Chooses between a full page and the partial last page. With pageRow 10 and
                ' pageNo 1, the last index is 19, and 19 < 23 fills rows 10 to 19. With pageNo 2,
                ' the last index is 29, which is not below 23, so the Else loop runs.
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    For ridx As Integer = pageRow * pageNo To pageRow * (pageNo + 1) - 1 Step 1
                        Dim row1 As TreeGridNode = dgvQuotation.Nodes.Add("")
                        row1.Cells("ColNo1").Value = (ridx + 1).ToString("#,##0")
                        row1.Cells("ColKey").Value = Docdt.Rows(ridx)("QTID").ToString
                        ' Each drawn row runs one more count query here, separate from the one
                        ' already stored in VCOUNT.
                        row1.Cells("ColHits").Value = CountVendor(Docdt.Rows(ridx)("QTID").ToString)
                        row1.Cells("ColQTID").Value = Docdt.Rows(ridx)("QTID").ToString
                        row1.Cells("Colcomplete").Value = imgComplete

                        '=========== Childs Node===========
                        If Docdt.Columns.Contains("VCOUNT") Then
                            ' VCOUNT is compared as text. A quotation with exactly one vendor gets
                            ' no child node, and a DBNull value becomes "" and still gets one.
                            If Docdt.Rows(ridx)("VCOUNT").ToString = "1" Then Continue For
                            ' The empty child goes under the last top-level node, which is the
                            ' row1 just added above.
                            dgvQuotation.Nodes(dgvQuotation.Nodes.Count - 1).Nodes.Add("")
                        End If
                        row1 = Nothing
                    Next
                Else
                    ' The partial last page runs from the page's first index to rowCount - 1. With
                    ' pageRow 10, pageNo 2 and rowCount 23, that is rows 20 to 22.
                    For ridx As Integer = pageRow * pageNo To rowCount - 1 Step 1
                        Dim row1 As TreeGridNode = dgvQuotation.Nodes.Add("")
                        row1.Cells("ColNo1").Value = (ridx + 1).ToString("#,##0")
                        row1.Cells("ColKey").Value = Docdt.Rows(ridx)("QTID").ToString
                        row1.Cells("ColHits").Value = CountVendor(Docdt.Rows(ridx)("QTID").ToString)
                        row1.Cells("ColQTID").Value = Docdt.Rows(ridx)("QTID").ToString
                        row1.Cells("Colcomplete").Value = imgComplete

                        '=========== Childs Node===========
                        If Docdt.Columns.Contains("VCOUNT") Then

                            If Docdt.Rows(ridx)("VCOUNT").ToString = "1" Then Continue For
                            dgvQuotation.Nodes(dgvQuotation.Nodes.Count - 1).Nodes.Add("")
                        End If
                        row1 = Nothing
                    Next
                End If

            End If

            ' pageNo is zero-based internally and shown one-based in txtPage. The box can only be
            ' edited when there is more than one page.
            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If


            ' First and Previous are disabled only on page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled while rows remain past this page. With pageRow 10 and
            ' rowCount 23, pageNo 1 gives 20 < 23 (enabled), and pageNo 2 gives 30 < 23
            ' (disabled).
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Fills Docdt with quotation-level columns only, so the distinct rows carry no vendor data. It
    ''' also sets rowCount and the VCOUNT column for Load_Doc.
    ''' </summary>
    Private Sub Query_QuotationDocument2(ByVal search As Boolean)
        Try
            If search = True Then
                ' Both culture branches here build identical SQL text, because no vendor name
                ' column is selected.
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    strSQL = "select distinct q.qtid,q.qunumber,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    ' A selected value of 9999 adds no location condition. Any other value is
                    ' appended unquoted as the location id.
                    If cmblocation.SelectedValue.ToString <> "9999" Then strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then strSQL &= " and s.vdid=" & cmbSearchVendor.SelectedValue.ToString
                    ' CLng throws on text that does not convert to a number, and the Catch below
                    ' then shows code 6.
                    If txtSearch.Text <> "" Then strSQL &= " and q.qtid=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    ' When rdbREC is checked, the quotation flag and the quotation-list flag are
                    ' both restricted. Otherwise no flag condition is added in search mode.
                    If rdbREC.Checked = True Then
                        strSQL &= " and q.QTFLAG=1"
                        strSQL &= " and ql.qtflag in (1,2)"
                    End If
                    strSQL &= " ORDER BY q.qtid"
                Else
                    strSQL = "select distinct q.qtid,q.qunumber,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    If cmblocation.SelectedValue.ToString <> "9999" Then strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then strSQL &= " and s.vdid=" & cmbSearchVendor.SelectedValue.ToString
                    If txtSearch.Text <> "" Then strSQL &= " and q.qtid=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    If rdbREC.Checked = True Then
                        strSQL &= " and q.QTFLAG=1"
                        strSQL &= " and ql.qtflag in (1,2)"
                    End If
                    strSQL &= " ORDER BY q.qtid"
                End If
            Else
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    strSQL = "select distinct q.qtid,q.qunumber,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    ' Without search, the fixed conditions are processid 401, both flags at 0, and
                    ' an end date on or after today's server date.
                    strSQL &= " and i.processid=401"
                    strSQL &= " and q.QTFLAG=0"
                    strSQL &= " and s.qtflag=0"
                    ' The server date is formatted as yyyyMMdd and inserted as a quoted literal,
                    ' so the comparison uses that text form.
                    strSQL &= " and q.QTENDDATE >='" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                    strSQL &= " ORDER BY q.qtid"
                Else
                    strSQL = "select distinct q.qtid,q.qunumber,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    strSQL &= " and i.processid=401"
                    strSQL &= " and q.QTFLAG=0"
                    strSQL &= " and s.qtflag=0"
                    strSQL &= " and q.QTENDDATE >='" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                    strSQL &= " ORDER BY q.qtid"
                End If
            End If

            Dim db = New DbExecute
            Docdt = db.GetRows(strSQL)
            ' VCOUNT is added right after the query. Calling this method again replaces Docdt
            ' first, so the column is never added twice to the same table.
            Docdt.Columns.Add("VCOUNT", GetType(System.Int32))
            If Docdt Is Nothing OrElse Docdt.Rows.Count = 0 Then
                rowCount = 0
            Else
                rowCount = Docdt.Rows.Count
                ' One CountVendor query runs per result row, so loading time grows with the row
                ' count.
                For i1 As Integer = 0 To Docdt.Rows.Count - 1 Step 1
                    Docdt.Rows(i1)("VCOUNT") = CountVendor(Docdt.Rows(i1)("QTID").ToString)
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the lib_acqsendquo rows for one quotation where both the quotation and send flags are
    ''' 0 and the end date has not passed. Rows with other flags, or with a past end date, count as
    ''' 0.
    ''' </summary>
    Private Function CountVendor(ByVal qtid As String) As Integer
        Try

            strSQL = "SELECT COUNT(S.VDID) as cvdid FROM LIB_ACQQUOTATION Q,LIB_ACQVENDOR VD,LIB_ACQSENDQUO S"
            strSQL &= " WHERE S.QTID = Q.QTID"
            strSQL &= " AND S.VDID       = VD.VDID"
            strSQL &= " AND Q.QTFLAG     =0"
            strSQL &= " AND S.QTFLAG     =0"
            ' Here qtid is quoted as a string literal, unlike the unquoted qtid in AddChild and
            ' the search filters.
            strSQL &= " AND S.QTID       ='" & qtid & "'"
            strSQL &= " AND Q.QTENDDATE >='" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
            strSQL &= " ORDER BY COUNT(S.VDID)"

            Dim db As New DbExecute
            ' GetResult returns the single count value as text, which CInt converts below.
            Dim strC As String = db.GetResult(strSQL)

            ' If the query or the conversion fails, the warning is shown and the function ends
            ' without a Return, so the caller receives 0.
            Return CInt(strC)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as Query_QuotationDocument2, but it also selects the vendor id and name. Docdt can
    ''' therefore hold several rows for one qtid, one per vendor, and each becomes its own top-level
    ''' node in Load_Doc.
    ''' </summary>
    Private Sub Query_QuotationDocument(ByVal search As Boolean)
        Try
            If search = True Then
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    ' For the "en" culture, nvl takes VDNAMEENG first and VDNAMETH only when it is
                    ' null. The other branches reverse this order.
                    strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMEENG,vd.VDNAMETH) as VDNAMETHAI,vd.vdid,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    If cmblocation.SelectedValue.ToString <> "9999" Then strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then strSQL &= " and s.vdid=" & cmbSearchVendor.SelectedValue.ToString
                    If txtSearch.Text <> "" Then strSQL &= " and q.qtid=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    If rdbREC.Checked = True Then
                        strSQL &= " and q.QTFLAG=1"
                        strSQL &= " and ql.qtflag in (1,2)"
                    End If
                    strSQL &= " ORDER BY q.qtid"
                Else
                    strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMETH,vd.VDNAMEENG) as VDNAMETHAI,vd.vdid,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    If cmblocation.SelectedValue.ToString <> "9999" Then strSQL &= " and i.locationid=" & cmblocation.SelectedValue.ToString
                    If cmbSearchVendor.SelectedValue.ToString <> "9999" Then strSQL &= " and s.vdid=" & cmbSearchVendor.SelectedValue.ToString
                    If txtSearch.Text <> "" Then strSQL &= " and q.qtid=" & CLng(objClass.ReTextToInsert(txtSearch.Text))
                    If rdbREC.Checked = True Then
                        strSQL &= " and q.QTFLAG=1"
                        strSQL &= " and ql.qtflag in (1,2)"
                    End If
                    strSQL &= " ORDER BY q.qtid"
                End If
            Else
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMEENG,vd.VDNAMETH) as VDNAMETHAI,vd.vdid,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    strSQL &= " and i.processid=401"
                    strSQL &= " and q.QTFLAG=0"
                    strSQL &= " and s.qtflag=0"
                    strSQL &= " and q.QTENDDATE >='" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                    strSQL &= " ORDER BY q.qtid"
                Else
                    strSQL = "select distinct q.qtid,q.qunumber,nvl(vd.VDNAMETH,vd.VDNAMEENG) as VDNAMETHAI,vd.vdid,q.QTENDDATE,q.QTFLAG"
                    strSQL &= " from lib_acqquotation q,lib_acqvendor vd,lib_acqsendquo s"
                    strSQL &= ",lib_acqitem i,lib_acqquotationlist ql"
                    strSQL &= " where s.qtid = q.qtid"
                    strSQL &= " and s.vdid = vd.vdid"
                    strSQL &= " AND ql.acqitemid  =i.acqitemid"
                    strSQL &= " and ql.qtid=q.qtid"
                    strSQL &= " and i.processid=401"
                    strSQL &= " and q.QTFLAG=0"
                    strSQL &= " and s.qtflag=0"
                    strSQL &= " and q.QTENDDATE >='" & BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True) & "'"
                    strSQL &= " ORDER BY q.qtid"
                End If
            End If

            Dim db = New DbExecute
            Docdt = db.GetRows(strSQL)
            ' The column is added before the empty check. An empty result still gets VCOUNT, and
            ' rowCount is reset to 0.
            Docdt.Columns.Add("VCOUNT", GetType(System.Int32))
            If Docdt Is Nothing OrElse Docdt.Rows.Count = 0 Then
                rowCount = 0
            Else
                rowCount = Docdt.Rows.Count
                For i1 As Integer = 0 To Docdt.Rows.Count - 1 Step 1
                    ' Rows that share a qtid each run their own identical count query and store
                    ' the same VCOUNT.
                    Docdt.Rows(i1)("VCOUNT") = CountVendor(Docdt.Rows(i1)("QTID").ToString)

                Next

            End If

        Catch ex As Exception
            ' Code part 8 marks a failure in this method, whether from the query, from adding the
            ' column, or from a non-numeric search text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
