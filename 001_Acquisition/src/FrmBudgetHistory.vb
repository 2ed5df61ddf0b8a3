''' <summary>
''' Shows the acquisition transactions of one budget unit for a chosen budget year and date range in
''' a grid, and lets the user print them or open the linked record or item in the cataloging module.
''' The constructor binds the year list and then sets the start date from that year's earliest
''' transaction, and committing another year reruns that date load. Search runs Show_Budget only
''' after the budget dialog has set _UPID and the label. Show_Budget fills DocSearchDT, which
''' printing reuses, and the grid. A grid click stores BibID and ItemID for the editor forms loaded
''' by reflection from Cataloging.exe.
''' </summary>
Public Class FrmBudgetHistory
    ''' <summary>
    ''' Second part of every error code shown here, in the pattern 06.FormID.method.step.
    ''' </summary>
    Dim FormID As Integer = GlobalVar._FrmBudgetHistory
    Private objResource As Resource
    Dim objPolicy As New Policy
    Dim objClass As New AcqClass
    Dim check As Boolean = False
    Dim strSQL As String = ""
    Dim curyear As String = ""
    Dim filename As String = ""
    ''' <summary>
    ''' Stays empty until DlgSelectBudget2 returns OK. It is appended unquoted to the SQL, so it is
    ''' used as a number.
    ''' </summary>
    Dim _UPID As String = ""
    Private objDocClass As New AcqDocumentClass
    ''' <summary>
    ''' Holds the last search result including the added report columns. Printing before any search
    ''' passes this empty table.
    ''' </summary>
    Dim DocSearchDT As New DataTable
    ''' <summary>
    ''' Both are set from the clicked row. Rows without an item give Nothing, and VB compares
    ''' Nothing equal to "", so the empty checks still catch it.
    ''' </summary>
    Dim BibID As String = ""
    Dim ItemID As String = ""

    Sub New()
        InitializeComponent()
        ' The years come newest first.
        strSQL = "SELECT YEAR FROM LIB_ACQBUDGET where budgetid<>0 order by year desc"
        Dim objDB As New BelsaVik.Database.DbExecute
        curyear = objDB.GetResult(strSQL)
        ' This order is required: Load_Date reads cmbYear.SelectedValue, which exists only after
        ' Load_BudgetYear binds the list and selects index 0.
        Load_BudgetYear()
        Load_Date()
    End Sub
    Private Sub Load_Date()
        Try
            ' Finds the earliest transaction date of the budget whose year is selected. With no
            ' years bound, SelectedValue is Nothing, so this line throws and the error box below
            ' is shown.
            strSQL = "select min(ACQTSTDATE) from lib_acqtransaction where budgetid=(select budgetid from lib_acqbudget where year='" & cmbYear.SelectedValue.ToString & "')"
            Dim _MinYear As String = ""
            Dim objDB As New BelsaVik.Database.DbExecute
            _MinYear = objDB.GetResult(strSQL)
            ' When nothing comes back, dtpFrom keeps its current value.
            If _MinYear <> "" Then
                dtpFrom.Value = BelsaVik.Dates.DateTime.Format(_MinYear, "/")
            End If

        Catch ex As Exception
            ' Step codes are 1 here, 2 in Load_BudgetYear and 3 in Show_Budget.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", FormID, 1, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_BudgetYear()
        Try
            Dim _DT As New DataTable
            Dim objDB As New BelsaVik.Database.DbExecute
            strSQL = "select year from lib_acqbudget where budgetid <> 0 order by year desc"
            _DT = objDB.GetRows(strSQL)
            ' With no budget rows the combo stays unbound.
            If _DT.Rows.Count > 0 Then
                cmbYear.DataSource = _DT
                cmbYear.DisplayMember = _DT.Columns("year").ToString
                cmbYear.ValueMember = _DT.Columns("year").ToString
                ' Index 0 is the newest year because of the descending order.
                cmbYear.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", FormID, 2, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If pnlSearch.Visible = False Then
            pnlSearch.Visible = True
        Else
            pnlSearch.Visible = False
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Blocking here means that, from this button, the upid filter in Show_Budget always
        ' applies.
        If _UPID = "" Then
            MessageBox.Show("โปรดเลือกงบประมาณ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Show_Budget()
    End Sub
    ''' <summary>
    ''' Joins the transaction, budget, unit and unit-policy tables, then filters by year, budget and
    ''' date. It adds report columns and rewrites dates for display, then refills the grid by hand,
    ''' with one extra query per row that carries an item.
    ''' </summary>
    Private Sub Show_Budget()
        Dim objDB As New BelsaVik.Database.DbExecute
        Try
            strSQL = "SELECT "
            strSQL += "  ts.ACQTSTDATE,"
            strSQL += " ts.REALAMOUNT,"
            strSQL += " ts.REALBALANCE,"
            strSQL += " ts.TEMPAMOUNT,"
            strSQL += " ts.TEMPBALANCE,"
            strSQL += "  ts.ACQTSTDOCNO ,"
            strSQL += " ts.note"
            strSQL += ",u.unitnamethai"
            strSQL += ", ts.acqitemid"
            strSQL += " FROM lib_acqunit u ,"
            strSQL += "   lib_acqbudget b ,"
            strSQL += "   lib_acqtransaction ts ,"
            strSQL += " lib_acqunitpolicy uc"
            strSQL += "    WHERE ts.budgetid = b.budgetid"
            strSQL += " AND u.unitid   =ts.unitid"
            strSQL += " AND uc.budgetid=ts.budgetid"
            strSQL += " AND uc.unitid  =u.unitid"
            strSQL += " and uc.budgetid=b.budgetid"

            ' A selected year of 9999 drops the year filter.
            If Not cmbYear.SelectedValue.ToString = "9999" Then
                strSQL += " and b.year = '" & cmbYear.SelectedValue.ToString & "'"
            End If
            If Not _UPID = "" Then
                strSQL += " and ts.upid=" & _UPID
            End If
            ' The dates are compared as yyyyMMdd text. Fixed-width digits with the year first sort
            ' in date order, and BETWEEN includes both ends.
            strSQL &= " and ts.ACQTSTDATE between '" & dtpFrom.Value.ToString("yyyyMMdd") & "' and '" & dtpTo.Value.ToString("yyyyMMdd") & "'"
            ' Newest transactions come first by transaction id.
            strSQL += " order by ts.ACQTSTID desc"

            DocSearchDT = objDB.GetRows(strSQL)
            ' These columns are filled only for the report. Each search gets a fresh table from
            ' GetRows, so adding them again does not clash.
            DocSearchDT.Columns.Add("serverdate", GetType(String))
            DocSearchDT.Columns.Add("unitname", GetType(String))
            DocSearchDT.Columns.Add("datefrom", GetType(String))
            DocSearchDT.Columns.Add("dateto", GetType(String))
            With DocSearchDT
                For i = 0 To DocSearchDT.Rows.Count - 1
                    ' Every row repeats the same header values, because the report reads them from
                    ' the rows.
                    .Rows(i)("unitname") = lblBudget.Text
                    .Rows(i)("datefrom") = objClass.ConvertLongDate(dtpFrom.Value.ToString("yyyyMMdd"))
                    .Rows(i)("dateto") = objClass.ConvertLongDate(dtpTo.Value.ToString("yyyyMMdd"))
                    .Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                    ' Replaces the raw date in the table with its long form. From here on, the
                    ' grid and the report both see only the converted text.
                    .Rows(i)("ACQTSTDATE") = objClass.ConvertLongDate(.Rows(i)("ACQTSTDATE").ToString)
                Next
            End With

            ' The grid is filled with Rows.Add, not bound, so old rows must be cleared first.
            dgvBudget.Rows.Clear()

            For Each DocSearch As DataRow In DocSearchDT.Rows
                Dim _TSname As String = DocSearch.Item("note").ToString
                ' Only rows with an acqitemid cost an extra query, which fetches the item id, bib
                ' id and title.
                If Not DocSearch.Item("acqitemid").ToString = "" Then
                    strSQL = "SELECT itm.ACQITEMID, itm.ITEMID, bib.ACQBIBID, bib.BIBID, bib.TITLE "
                    strSQL += " FROM LIB_ACQITEM itm, LIB_ACQBIB bib"
                    strSQL += " WHERE itm.ACQITEMID = '" & DocSearch.Item("acqitemid").ToString & "'"
                    strSQL += " AND bib.ACQBIBID = itm.ACQBIBID"
                    Dim db2 As New BelsaVik.Database.DbExecute
                    Dim itemdt As DataTable = db2.GetRows(strSQL)
                    If itemdt.Rows.Count > 0 Then
                        ' A note "N" with item 12, bib 7 and title T becomes "N     |12|7|T".
                        _TSname &= "     |" & itemdt.Rows(0)("ITEMID").ToString & "|" & itemdt.Rows(0)("BIBID").ToString & "|" & itemdt.Rows(0)("TITLE").ToString
                    End If
                    ' Cell 0 is numbered at paint time. The four amounts are shown with thousand
                    ' separators and two decimals, so 1234.5 becomes 1,234.50. The final two
                    ' values are the BIBID and ITEMID, or Nothing when the lookup found no row.
                    dgvBudget.Rows.Add("", DocSearch.Item("ACQTSTDATE").ToString, _TSname, CDbl(DocSearch.Item("REALAMOUNT").ToString).ToString("#,##0.00"), CDbl(DocSearch.Item("REALBALANCE").ToString).ToString("#,##0.00"),
                        CDbl(DocSearch.Item("TEMPAMOUNT").ToString).ToString("#,##0.00"), CDbl(DocSearch.Item("TEMPBALANCE").ToString).ToString("#,##0.00"),
                        DocSearch.Item("ACQTSTDOCNO").ToString, "", "", "", "", "", "", "", If(itemdt.Rows.Count > 0, itemdt.Rows(0)("BIBID").ToString, Nothing), If(itemdt.Rows.Count > 0, itemdt.Rows(0)("ITEMID").ToString, Nothing))
                Else
                    ' Rows without an item leave the trailing cells empty.
                    dgvBudget.Rows.Add("", DocSearch.Item("ACQTSTDATE").ToString, _TSname, CDbl(DocSearch.Item("REALAMOUNT").ToString).ToString("#,##0.00"), CDbl(DocSearch.Item("REALBALANCE").ToString).ToString("#,##0.00"),
                      CDbl(DocSearch.Item("TEMPAMOUNT").ToString).ToString("#,##0.00"), CDbl(DocSearch.Item("TEMPBALANCE").ToString).ToString("#,##0.00"),
                      DocSearch.Item("ACQTSTDOCNO").ToString)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", FormID, 3, 1}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for a user choice, not for the SelectedIndex set in
    ''' code. This is why the constructor calls Load_Date itself.
    ''' </summary>
    Private Sub cmbYear_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbYear.SelectionChangeCommitted
        curyear = cmbYear.SelectedValue.ToString
        Load_Date()
    End Sub
    Private Sub dgvBudget_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvBudget.RowPrePaint
        ' Row numbers come from the display index at paint time, so they stay in sequence after
        ' any reorder.
        ' Only when it differs: under Mono a new value repaints the row and raises this again.
        If CStr(dgvBudget.Rows(e.RowIndex).Cells(0).Value) <> CStr(e.RowIndex + 1) Then dgvBudget.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Dim _DT As New DataTable
        ' Both branches hand over the same table.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            _DT = DocSearchDT
        Else
            _DT = DocSearchDT
        End If
        Dim frm As New FrmShowDocument(_DT, FrmShowDocument.Doc.budgettransaction)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub
    Private Sub dgvBudget_Paint(sender As Object, e As PaintEventArgs) Handles dgvBudget.Paint
        ' The labels are used in order: the first over columns 3 and 4, the second over columns 5
        ' and 6.
        Dim str() As String = {getMessage("งบประมาณจริง"), getMessage("งบประมาณการ")}
        Dim I, J As Integer
        For J = 0 To 7
            ' Tracing J: at 3 and 5 it paints a group with the next column. At 4 and 6 nothing is
            ' done, since those columns were drawn with their group. Columns 0 to 2 and 7 get
            ' plain full-height text.
            If J >= 3 AndAlso (J + 1) Mod 2 = 0 AndAlso J <> 7 Then
                Dim rect As Rectangle = Me.dgvBudget.GetCellDisplayRectangle(J, -1, True)
                ' w4 stays 0, so the group spans exactly two columns.
                Dim w2 As Integer = Me.dgvBudget.GetCellDisplayRectangle(J + 1, -1, True).Width
                Dim w4 As Integer = 0
                rect.X += 1
                rect.Y += 1
                rect.Width += w2 + w4 - 2
                ' The group label takes the upper half and the column names take the lower half.
                rect.Height = CInt(rect.Height / 2)
                PaintHeaderText(e.Graphics, str(I), rect)
                Using dline As New Pen(Me.dgvBudget.GridColor)
                    ' Draws the divider between the group label and the column names.
                    e.Graphics.DrawLine(dline, rect.X, rect.Height, rect.Width + rect.X, rect.Height)
                End Using
                ' Mono centres a header's text (BottomCenter is not kept), under the group label:
                ' each of the two columns' own text is drawn again in the lower half.
                For K As Integer = J To J + 1
                    Dim cell As Rectangle = Me.dgvBudget.GetCellDisplayRectangle(K, -1, True)
                    cell.Inflate(-1, 0)
                    ' Moves the cell below the label and the divider, leaving a pixel of margin.
                    cell.Y += rect.Height + 1
                    cell.Height -= rect.Height + 2
                    PaintHeaderText(e.Graphics, Me.dgvBudget.Columns(K).HeaderText, cell)
                Next
                I += 1
            ElseIf J < 3 Or J = 7 Then
                Dim rect As Rectangle = Me.dgvBudget.GetCellDisplayRectangle(J, -1, True)
                rect.X += 1
                rect.Y += 1
                rect.Width -= 2
                rect.Height -= 2
                ' Filling the whole header cell covers the default text before it is redrawn
                ' centred.
                PaintHeaderText(e.Graphics, Me.dgvBudget.Columns(J).HeaderText, rect)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills rect with the header back colour and draws text centred in it.
    ''' </summary>
    Private Sub PaintHeaderText(ByVal g As Graphics, ByVal text As String, ByVal rect As Rectangle)
        ' Colours and font come from the header style, so the painted text matches the unpainted
        ' headers.
        Dim style As DataGridViewCellStyle = Me.dgvBudget.ColumnHeadersDefaultCellStyle
        Using bgBrush As New SolidBrush(style.BackColor), fgBrush As New SolidBrush(style.ForeColor), fmt As New StringFormat
            fmt.Alignment = StringAlignment.Center
            fmt.LineAlignment = StringAlignment.Center
            g.FillRectangle(bgBrush, rect)
            g.DrawString(text, style.Font, fgBrush, rect, fmt)
        End Using
    End Sub

    Private Sub dgvBudget_ColumnDividerWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvBudget.ColumnDividerWidthChanged
        Dim rect As Rectangle = Me.dgvBudget.DisplayRectangle
        ' Only the upper half of the header is invalidated, so the group labels are redrawn across
        ' the new widths.
        rect.Height = CInt(Me.dgvBudget.ColumnHeadersHeight / 2)
        Me.dgvBudget.Invalidate(rect)
    End Sub
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim frm As New DlgSelectBudget2(cmbYear.SelectedValue.ToString, True)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _UPID = frm._UPID
            ' This label text is also copied into each row's unitname column for the report.
            lblBudget.Text = frm._Parents & " -> " & frm._NameTH
        End If
    End Sub
    Private Sub tsbBib_Click(sender As Object, e As EventArgs) Handles tsbBib.Click
        If BibID = "" Then
            MessageBox.Show("กรุณาเลือกระเบียนที่ต้องการแสดงผล")
            Exit Sub
        End If

        ' Check cataloging (.exe)
        If Not IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            MessageBox.Show("ระบบไม่รองรับงานจัดทำรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Loads the cataloging assembly and looks for FrmMarcEditor in its root namespace. If the
        ' type is absent, GetType returns Nothing, IsAssignableFrom(Nothing) is False, and the
        ' method exits without a message.
        Dim ac As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
        Dim aType As Type = ac.GetType(ac.GetName().Name & ".FrmMarcEditor")
        Dim tEditor As Boolean = GetType(BelsaVik.ItfMarcEditor).IsAssignableFrom(aType)

        If Not tEditor Then
            Exit Sub
        End If
        ' Disposes the first open editor of the same type among the parent's controls before a new
        ' one is shown.
        For Each c As Control In Me.Parent.Controls
            If c.GetType() Is aType Then
                c.Dispose()
                Exit For
            End If
        Next
        ' CreateInstance needs a public parameterless constructor on the editor type.
        Dim itfEditor As BelsaVik.ItfMarcEditor = Activator.CreateInstance(aType)
        ' Opens the stored BibID in EditAcq mode.
        Dim Editor As Windows.Forms.Form = itfEditor.getForm(BibID, BelsaVik.OpenBibMode.EditAcq)
        Editor.WindowState = FormWindowState.Normal
        Editor.StartPosition = FormStartPosition.CenterParent
        Editor.Show()

    End Sub

    Private Sub dgvBudget_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBudget.CellClick
        ' The values come from the grid's hidden ColBib and ColItem columns of the current row.
        BibID = dgvBudget.CurrentRow.Cells("ColBib").Value
        ItemID = dgvBudget.CurrentRow.Cells("ColItem").Value
    End Sub

    Private Sub tsbItem_Click(sender As Object, e As EventArgs) Handles tsbItem.Click

        If BibID = "" Then
            MessageBox.Show("กรุณาเลือกระเบียนที่ต้องการแสดงผล")
            Exit Sub
        End If

        ' Check cataloging (.exe)
        If Not IO.File.Exists(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe") Then
            MessageBox.Show("ระบบไม่รองรับงานจัดทำรายการ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim ac = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
        ' Works like tsbBib_Click, but with FrmItem and the ItfItem interface.
        Dim aType As Type = ac.GetType(ac.GetName().Name & ".FrmItem")
        Dim tEditor As Boolean = GetType(BelsaVik.ItfItem).IsAssignableFrom(aType)

        If Not tEditor Then
            Exit Sub
        End If
        For Each c As Control In Me.Parent.Controls
            If c.GetType() Is aType Then
                c.Dispose()
                Exit For
            End If
        Next
        Dim objItf As BelsaVik.ItfItem = Activator.CreateInstance(aType)
        ' Both ids are passed, so the item form opens the specific item of the record.
        Dim objfrm As Windows.Forms.Form = objItf.getForm(BibID, ItemID, BelsaVik.OpenMode.EditAcq)
        objfrm.WindowState = FormWindowState.Normal
        objfrm.StartPosition = FormStartPosition.CenterParent
        objfrm.Show()
    End Sub

End Class
