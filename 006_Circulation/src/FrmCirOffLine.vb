' Records library loans offline in an XML file under the application folder, one row per member ID
' and item barcode, and lets the officer list, add, re-date and delete them. Entering a member ID
' loads that member's loans into the grid, and entering a barcode saves a new loan and reloads the
' grid. The mode field ties the grid to the save path: clicking the edit column switches to edit
' mode and locks the member, barcode and borrow date, so the next save only changes that record's
' due date and then returns to add mode. Each read or write reloads or rewrites the whole file, so
' apart from the grid no loan data is held between calls.
Imports System.IO
Imports BelsaVik.Dates
Imports BelsaVik.Member

Public Class FrmCirOffLine
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    Private Const formID As Integer = 22
    ''' <summary>
    ''' AddNew unless the edit column was clicked; the edit branch of saveBorrow and the Cancel
    ''' button set it back.
    ''' </summary>
    Private mode As BelsaVik.OpenMode = BelsaVik.OpenMode.AddNew
    ''' <summary>
    ''' The DbOffline folder is not created here; if it is missing, a write throws and the catch in
    ''' saveBorrow shows the error.
    ''' </summary>
    Private cirFilePath As String = My.Application.Info.DirectoryPath & "/DbOffline/Borrow.xml"

    Public Sub New()
        InitializeComponent()
        ' The due date defaults to seven days after the borrow picker's starting value. It is set
        ' only once, so changing the borrow date later does not move it.
        dtpDueDate.Value = DateAdd(DateInterval.Day, 7, dtpBorDate.Value)
        txtPatronID.Select()
        ColChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub

    Public ReadOnly Property getForm As System.Windows.Forms.Form Implements BelsaVik.ItfCirculation.getForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Clears the grid first, so a missing or empty file leaves it empty.
    ''' </summary>
    Private Sub getBorrowList(ByVal memberid As String)
        dgvBorrow.Rows.Clear()
        If Not IO.File.Exists(cirFilePath) Then Exit Sub
        Dim ds As New DataSet
        ds.ReadXml(cirFilePath)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            ds.Dispose() : Exit Sub
        End If
        ' Single quotes are doubled so an ID containing an apostrophe still forms a valid filter.
        ' Dates are stored as yyyyMMdd and HHmmss text, so a plain text sort puts the newest loans
        ' first.
        For Each dRow As DataRow In ds.Tables(0).Select("memberid='" & Replace(memberid, "'", "''") & "' ", "bordate desc, bortime desc")
            ' The check cell starts unticked and the number cell blank; RowPrePaint fills in the
            ' number.
            dgvBorrow.Rows.Add(New Object() {False, "", dRow("barcode").ToString, DateTime.to_ShortDate(dRow("bordate").ToString) & " " & DateTime.to_LongTime(dRow("bortime").ToString), DateTime.to_ShortDate(dRow("duedate").ToString), dRow("officerid").ToString})
        Next
        ds.Dispose()
    End Sub

    Private Function delBorrow(ByVal memberid As String, ByVal borlist() As String) As Boolean
        Try
            If Not IO.File.Exists(cirFilePath) Then
                Return False
            End If
            Dim ds As New DataSet
            ds.ReadXml(cirFilePath)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then
                ds.Dispose() : Return False
            End If
            ' The loop runs backwards so that RemoveAt does not shift rows that have not been
            ' visited yet.
            Dim rowIndexStart As Integer = ds.Tables(0).Rows.Count - 1
            For i As Integer = rowIndexStart To 0 Step -1
                With ds.Tables(0).Rows(i)
                    ' A row is removed only when both the member and the barcode match. The method
                    ' returns True even when nothing matched.
                    If .Item("memberid").ToString = memberid AndAlso borlist.Contains((.Item("barcode").ToString)) Then
                        ds.Tables(0).Rows.RemoveAt(i)
                    End If
                End With
            Next
            ds.Tables(0).WriteXml(cirFilePath)
            ds.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    Private Function saveBorrow(ByVal memberid As String, ByVal barcode As String) As Boolean
        Try
            If mode = BelsaVik.OpenMode.AddNew Then
                ' The columns are declared before ReadXml so that a new file gets the same column
                ' names, and rows from an existing file load into them.
                Dim dt As New DataTable("Borrow")
                dt.Columns.Add("memberid")
                dt.Columns.Add("barcode")
                dt.Columns.Add("bordate")
                dt.Columns.Add("bortime")
                dt.Columns.Add("duedate")
                dt.Columns.Add("officerid")
                If File.Exists(cirFilePath) Then
                    dt.ReadXml(cirFilePath)
                End If
                ' A borrow at 14:07:09 stores bortime "140709". No check is made for an existing
                ' row with the same member and barcode, so entering a barcode again adds another
                ' row.
                dt.Rows.Add(New Object() {memberid, barcode, dtpBorDate.Value.ToString("yyyyMMdd"), dtpBorDate.Value.ToString("HHmmss"), dtpDueDate.Value.ToString("yyyyMMdd"), Users.UserID})
                dt.WriteXml(cirFilePath)
                dt.Dispose()
            Else
                If Not IO.File.Exists(cirFilePath) Then
                    Return False
                End If
                Dim ds As New DataSet
                ds.ReadXml(cirFilePath)
                If ds Is Nothing OrElse ds.Tables.Count = 0 Then
                    ds.Dispose() : Return False
                End If
                For Each row As DataRow In ds.Tables(0).Rows
                    ' Only the first matching row gets the new due date.
                    If row.Item("memberid").ToString = memberid AndAlso row.Item("barcode").ToString = barcode Then
                        row.Item("duedate") = dtpDueDate.Value.ToString("yyyyMMdd")
                        Exit For
                    End If
                Next
                ds.Tables(0).WriteXml(cirFilePath)
                ds.Dispose()
                ' The mode is reset only after a successful write. An early False return leaves
                ' the form in Edit mode.
                mode = BelsaVik.OpenMode.AddNew
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    Private Sub tsbDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelAll.Click
        ' Commits a pending checkbox click so that its value is read below.
        dgvBorrow.EndEdit()
        Dim barlist As New List(Of String)
        For Each dgvRow As DataGridViewRow In dgvBorrow.Rows
            If CBool(dgvRow.Cells("ColChk").Value) Then
                barlist.Add(CStr(dgvRow.Cells("ColBarcode").Value))
            End If
        Next
        If barlist.Count = 0 Then
            MessageBox.Show(Me.getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(Me.getMessage("ท่านต้องการลบรายการยืมจำนวน {0} รายการ ใช่หรือไม่?", barlist.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Deletes against the member shown in the tool strip, not the text box.
            If delBorrow(tslMemID.Text, barlist.ToArray) Then
                MessageBox.Show(Me.getMessage("ลบเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information) : getBorrowList(tslMemID.Text)
            End If
        End If
    End Sub

    Private Sub dgvBorrow_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If dgvBorrow.Columns(e.ColumnIndex) Is ColDel Then
            If MessageBox.Show(Me.getMessage("ท่านต้องการลบรายการยืมบาร์โค้ด {0} ใช่หรือไม่", CStr(dgvBorrow.Rows(e.RowIndex).Cells("ColBarcode").Value)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If delBorrow(tslMemID.Text, New String() {CStr(dgvBorrow.Rows(e.RowIndex).Cells("ColBarcode").Value)}) Then
                    ' Removes only the grid row after a successful delete instead of reloading the
                    ' list; RowPrePaint then renumbers the rows.
                    dgvBorrow.Rows.RemoveAt(e.RowIndex)
                End If
            End If
        ElseIf dgvBorrow.Columns(e.ColumnIndex) Is ColEdit Then
            mode = BelsaVik.OpenMode.Edit
            dtpBorDate.Enabled = False
            txtPatronID.Enabled = False
            txtBarcode.Enabled = False
            With dgvBorrow.Rows(e.RowIndex)
                txtPatronID.Text = tslMemID.Text
                txtBarcode.Text = CStr(.Cells("ColBarcode").Value)
                ' Parses the displayed "date time" text back into a date, so this relies on that
                ' text being readable by CDate in the current culture.
                dtpBorDate.Value = CDate(.Cells("ColBorDate").Value)
                dtpDueDate.Value = CDate(.Cells("ColDueDate").Value)
            End With
        End If
    End Sub

    Private Sub dgvBorrow_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellDoubleClick
        ' A double click on any cell acts like a click on the edit column of that row. A header
        ' double click gives row -1, which CellClick rejects.
        Call dgvBorrow_CellClick(dgvBorrow, New System.Windows.Forms.DataGridViewCellEventArgs(ColEdit.Index, e.RowIndex))
    End Sub

    Private Sub dgvBorrow_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvBorrow.RowPrePaint
        ' Numbers follow the display position, and the value is written only when it differs, so
        ' repaints do not keep setting it.
        If Not Equals(dgvBorrow.Rows.Item(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvBorrow.Rows.Item(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    Private Sub txtPatronID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPatronID.KeyDown
        ' With blank text, any key clears the loaded member and hides its labels.
        If txtPatronID.Text.Trim <> "" Then
            If e.KeyCode = Keys.Enter Then
                tslMemID.Text = txtPatronID.Text.Trim
                ToolStripLabel1.Visible = True : tslMemID.Visible = True
                getBorrowList(txtPatronID.Text.Trim)
                txtBarcode.Text = "" : txtBarcode.Select()
            End If
        Else
            tslMemID.Text = ""
            ToolStripLabel1.Visible = False : tslMemID.Visible = False
        End If
    End Sub
    Private Sub txtPatronID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatronID.LostFocus
        ' Acts as if Enter was pressed when the typed ID differs from the loaded one, so leaving
        ' the box loads that member's list.
        If txtPatronID.Text.Trim <> tslMemID.Text Then Call txtPatronID_KeyDown(txtPatronID, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If txtBarcode.Text.Trim <> "" Then
            If e.KeyCode = Keys.Enter Then
                ' Enter in a non-blank barcode box saves at once.
                Call btnSave_Click(btnSave, New EventArgs)
            End If
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPatronID.Text.Trim = "" Then
            MessageBox.Show(Me.getMessage("โปรดระบุรหัสสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : txtPatronID.Select() : Exit Sub
        End If
        If txtBarcode.Text.Trim = "" Then
            MessageBox.Show(Me.getMessage("โปรดระบุบาร์โค้ดทรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : txtBarcode.Select() : Exit Sub
        End If
        ' Saves under the text box ID but refreshes using tslMemID; the two match after an Enter
        ' or a LostFocus load.
        If saveBorrow(txtPatronID.Text.Trim, txtBarcode.Text.Trim) Then
            getBorrowList(tslMemID.Text)
            dtpBorDate.Enabled = True
            txtPatronID.Enabled = True
            txtBarcode.Text = "" : txtBarcode.Enabled = True : txtBarcode.Select()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Leaves edit mode without touching the file, and the picker values stay as they were.
        mode = BelsaVik.OpenMode.AddNew
        dtpBorDate.Enabled = True
        txtPatronID.Enabled = True
        txtBarcode.Text = "" : txtBarcode.Enabled = True : txtBarcode.Select()
    End Sub

End Class
