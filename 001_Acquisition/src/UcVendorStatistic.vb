' Shows, per vendor, how many acquisition items are examined and how many of those have examine
' status 0, for one library location or all of them, and can send that table to a print preview.
' The constructor and every Refresh fill the location combo first and then run the statistics
' query, because the query reads the combo's selected value. Query results are written into
' dgvSuggestion. Printing copies the grid back into a DataTable, adds title, date and location
' columns, and passes it to FrmShowDocument.
Imports BelsaVik.Database

Public Class UcVendorStatistic
    ''' <summary>
    ''' Used as the second segment of the error codes shown by the message boxes in Load_location
    ''' and QueryStatistic.
    ''' </summary>
    Private formId As Integer = GlobalVar._UcVendorStatistic
    Private objResource As New Resource

    Private objClass As New AcqClass
    Private objPolicy As New Policy
    Private strSQL As String = ""

    Sub New()

        InitializeComponent()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Any caller that refreshes the control reloads the locations and reruns the query. The order
    ''' matters because QueryStatistic filters on cmblocation.SelectedValue.
    ''' </summary>
    Public Overrides Sub Refresh()
        Call Load_location()
        Call QueryStatistic()
    End Sub

#Region "Load Location"
    Private Sub Load_location()
        Dim objDB As New DbExecute
        Try
            Dim dt As New DataTable
            strSQL = objPolicy.Location
            dt = objDB.GetRows(strSQL)
            ' The extra row with ID "9999" acts as the "all locations" entry. QueryStatistic and
            ' tsbPrint_Click skip the location filter and the branch text when that value is
            ' selected. The row is added only when the policy query returns at least one location.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dt.Rows.Add(dr)
                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString
                ' Passes the configured LocationID to SelectValue for the initial selection.
                ' Otherwise the "9999" entry, added last, would not be the default.
                SelectValue(cmblocation, BelsaVik.Library.LibConfig.LocationID)
            End If
        Catch ex As Exception
            ' The message starts with a code of the form "06.formId.1.1", and the second-to-last
            ' segment tells the load step (1) from the query step (2).
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "Function"

    Private Sub QueryStatistic()
        Dim objDB As New DbExecute
        Try
            Dim dt As New DataTable
            ' The culture only decides which vendor name NVL prefers. "en" prefers the English
            ' name and falls back to Thai, while any other culture does the reverse. The two
            ' branches otherwise build the same SQL.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "SELECT  *  FROM"
                ' Subquery a counts every item that has an examine row, per vendor, as recpqty.
                ' Subquery b counts only examine rows with status 0, as noqty.
                strSQL += " (SELECT i.vdid,count(i.acqitemid) AS recpqty,"
                strSQL += " NVL(v.VDNAMEENG,v.VDNAMETH) AS vdname"
                strSQL += " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,lib_acqvendor v"
                strSQL += " WHERE i.acqbibid = b.acqbibid"
                strSQL += " AND e.acqitemid  =i.acqitemid"
                strSQL += " AND i.vdid       =v.vdid"
                ' The value passes through CLng, so a non-numeric selection raises before any SQL
                ' is sent.
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue).ToString
                End If
                strSQL += " GROUP BY i.vdid,NVL(v.VDNAMEENG, v.VDNAMETH) ) a"
                ' The FULL OUTER JOIN keeps vendors that have no status-0 rows, and those rows
                ' come back with an empty noqty. That empty value is why the loop below checks for
                ' "".
                strSQL += " FULL OUTER JOIN"
                strSQL += " (SELECT i.vdid,count(e.acqitemid) AS noqty,"
                strSQL += "  NVL(v.VDNAMEENG,v.VDNAMETH) AS vdname"
                strSQL += " FROM lib_acqitem i,lib_acqbib b,lib_acqexamine e,lib_acqvendor v"
                strSQL += "  WHERE i.acqbibid = b.acqbibid"
                strSQL += " AND e.acqitemid  =i.acqitemid"
                strSQL += " AND i.vdid       =v.vdid"
                strSQL += " AND e.status     =0"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue).ToString
                End If
                strSQL += " group by i.vdid,NVL(v.VDNAMEENG,v.VDNAMETH)) b"
                strSQL += " ON a.vdid = b.vdid ORDER BY a.vdname"
            Else
                strSQL = "SELECT  *  FROM"
                strSQL += " (SELECT i.vdid,count(i.acqitemid) AS recpqty,"
                strSQL += " NVL(v.VDNAMETH,v.VDNAMEENG) AS vdname"
                strSQL += " FROM lib_acqitem i,lib_acqbib b ,lib_acqexamine e,lib_acqvendor v"
                strSQL += " WHERE i.acqbibid = b.acqbibid"
                strSQL += " AND e.acqitemid  =i.acqitemid"
                strSQL += " AND i.vdid       =v.vdid"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue).ToString
                End If
                strSQL += " GROUP BY i.vdid,NVL(v.VDNAMETH, v.VDNAMEENG) ) a"
                strSQL += " FULL OUTER JOIN"
                strSQL += " (SELECT i.vdid,count(e.acqitemid) AS noqty,"
                strSQL += "  NVL(v.VDNAMETH,v.VDNAMEENG) AS vdname"
                strSQL += " FROM lib_acqitem i,lib_acqbib b,lib_acqexamine e,lib_acqvendor v"
                strSQL += "  WHERE i.acqbibid = b.acqbibid"
                strSQL += " AND e.acqitemid  =i.acqitemid"
                strSQL += " AND i.vdid       =v.vdid"
                strSQL += " AND e.status     =0"
                If cmblocation.SelectedValue.ToString <> "9999" Then
                    strSQL += " and i.locationid=" & CLng(cmblocation.SelectedValue).ToString
                End If
                strSQL += " group by i.vdid,NVL(v.VDNAMETH,v.VDNAMEENG)) b"
                strSQL += " ON a.vdid = b.vdid ORDER BY a.vdname"
            End If

            dt = objDB.GetRows(strSQL)
            Dim RecpQty As Integer = 0

            ' The grid is cleared on both paths, so a query with no matches leaves an empty grid
            ' rather than the previous results.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
                Exit Sub
            Else
                dgvSuggestion.Rows.Clear()
                For i As Integer = 0 To dt.Rows.Count - 1

                    Dim ColDif As String = dt.Rows(i).Item("noqty").ToString
                    Dim ColRecpQty As Integer = 0
                    ' Example: recpqty 10 and noqty 3 give the grid columns 10, 7 and 3. An empty
                    ' noqty with recpqty 10 gives 10, 10 and 0.
                    If ColDif = "" Then
                        ColDif = "0"
                        ColRecpQty = CInt(dt.Rows(i).Item("recpqty").ToString)
                    Else
                        ColDif = dt.Rows(i).Item("noqty").ToString
                        ColRecpQty = CInt(dt.Rows(i).Item("recpqty").ToString) - CInt(ColDif)
                    End If
                    RecpQty = CInt(dt.Rows(i).Item("recpqty").ToString)

                    ' The column order is sequence number, vendor name, total, total minus status
                    ' 0, status-0 count, vendor ID. The print path copies cells by index, so the
                    ' report sees the same order.
                    dgvSuggestion.Rows.Add((i + 1).ToString,
                                            dt.Rows(i).Item("vdname").ToString,
                                            RecpQty,
                                            ColRecpQty,
                                            ColDif,
                                            dt.Rows(i).Item("vdid").ToString
                                            )
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "Button"

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call QueryStatistic()
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        ' Shows or hides the condition panel that holds the location combo and the search button.
        If pnCondition.Visible Then
            pnCondition.Visible = False
        Else
            pnCondition.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a column for each grid column, named after the column's Name. It then copies every
    ''' grid row cell by cell, by position. Any exception makes it return Nothing instead of a
    ''' partial table.
    ''' </summary>
    Private Function DataGridViewToDataTable(ByVal dtg As DataGridView, Optional ByVal DataTableName As String = "myDataTable") As DataTable
        Dim dt As DataTable
        Dim dr As DataRow
        Dim i As Integer, dc As DataColumn

        Try
            dt = New DataTable(DataTableName)
            i = dtg.ColumnCount - 1
            For Each column As DataGridViewColumn In dtg.Columns
                dc = New DataColumn
                dc.ColumnName = column.Name

                dt.Columns.Add(dc)
            Next

            For Each row As DataGridViewRow In dtg.Rows
                dr = dt.NewRow
                For j As Integer = 0 To i
                    dr(j) = row.Cells(j).Value
                Next

                dt.Rows.Add(dr)
            Next
            DataGridViewToDataTable = dt

        Catch ex As Exception
            DataGridViewToDataTable = Nothing
        End Try
    End Function

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click

        ' The wait cursor stays on through building the table and the modal preview, and is reset
        ' at the end.
        Cursor = Cursors.WaitCursor

        Dim dt As New DataTable
        Dim check As Boolean = False

        ' The report title gets a second line naming the branch, but only when a specific location
        ' is selected.
        Dim strMsg As String = BelsaVik.MessageLanguage.getMessage(Me.GetType, "สถิติการสั่งซื้อ")
        If cmblocation.SelectedValue.ToString <> "9999" Then
            strMsg += vbNewLine & BelsaVik.MessageLanguage.getMessage(Me.GetType, " สาขาห้องสมุด : ") & cmblocation.Text
        End If

        dt = DataGridViewToDataTable(dgvSuggestion, "myDataTable")
        ' Title, date and location are written into every row, so the report can read them from
        ' any data row.
        dt.Columns.Add("docname", GetType(String))
        dt.Columns.Add("serverdate", GetType(String))
        dt.Columns.Add("locationname", GetType(String))

        If cmblocation.SelectedValue.ToString <> "9999" Then
            check = True
        End If
        For Each dr As DataRow In dt.Rows
            dr("docname") = strMsg
            ' The "en" culture formats the server date with to_ShortDate. Other cultures pass the
            ' date, fetched with the True flag, to ConvertLongDate.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                dr("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
            Else
                dr("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            End If
            If check Then
                ' The location name comes from objClass.GetLocationName using the selected ID, not
                ' from the combo's display text. It is filled only when a specific location is
                ' selected.
                dr("locationname") = objClass.GetLocationName(cmblocation.SelectedValue.ToString)
            End If
        Next
        ' The preview opens modally and its dialog result is not acted on. The form is disposed
        ' once it closes.
        Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.statvendor)
        With frm
            If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            End If
        End With
        frm.Dispose()

        Cursor = Cursors.Default
    End Sub
#End Region


End Class
