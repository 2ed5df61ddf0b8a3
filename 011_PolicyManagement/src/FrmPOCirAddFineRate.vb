' Edits fine-rate rows in the lib_ptpolicy table. Each row is keyed by patron type, location and
' item class, and holds fine, maxfine, grace and maxfinegrace. Refresh fills three checkbox grids
' from lookup queries. In edit mode it then ticks the rows that match the key passed to the
' constructor and loads that row's amounts. btnSave_Click checks the four amounts and that each
' grid has a tick, then mergeFinerate upserts one row per ticked combination in one transaction.
' The check-all boxes and the grid handlers keep the row ticks and the check-all boxes in step.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client


Public Class FrmPOCirAddFineRate
    ''' <summary>
    ''' Shared SQL buffer: the constructor, Load_Edit, mergeFinerate and DelBlock each overwrite it
    ''' before running their own statement, so its contents only mean something inside the method
    ''' that last set it.
    ''' </summary>
    Dim strSQL As String = ""
    Private Const FormID As Integer = 115
    Private DbExecute As DbExecute
    ''' <summary>
    ''' Chooses the path in Refresh: New_Record only sets the title, while Edit_Record also preloads
    ''' the existing row through Load_Edit.
    ''' </summary>
    Dim _mode As OpenMode
    Dim _locationname As String = ""
    Dim _itemclassname As String = ""
    Dim _pttypename As String = ""
    ''' <summary>
    ''' Together with _getItemclassid and _getPttypeid, this holds the key of the row being edited;
    ''' Load_Edit uses them both to tick grid rows and as bind values.
    ''' </summary>
    Dim _getLocationid As String
    Dim _getItemclassid As String = ""
    Dim _getPttypeid As String = ""
    Dim serverDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

    ''' <summary>
    ''' Stores the mode and key, then sizes the four amount boxes from the column metadata of
    ''' LIB_PTPOLICY. Any failure is swallowed, so the boxes keep whatever MaxLength they already
    ''' had.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional ByVal itemclassid As String = "", Optional ByVal locationid As String = "", Optional ByVal pttypeid As String = "")
        InitializeComponent()
        _mode = mode
        _getItemclassid = itemclassid
        _getLocationid = locationid
        _getPttypeid = pttypeid
        Try
            strSQL = "select column_name, data_type ,DATA_PRECISION,data_scale,char_length  from user_tab_columns where table_name = 'LIB_PTPOLICY'"
            Dim dbExe As New DbExecute()
            Dim dt As DataTable = dbExe.GetRows(strSQL)
            Dim maxLength As Integer = Short.MaxValue
            For Each row As DataRow In dt.Rows
                ' Reset for every column, so a VARCHAR2 length never carries over to a later
                ' NUMBER column with no precision.
                maxLength = Short.MaxValue
                If (row.Item("data_type").ToString = "NUMBER") Then
                    ' A NUMBER with a precision limits typed characters to that precision, e.g.
                    ' NUMBER(7,2) gives MaxLength 7. A NUMBER with no precision keeps
                    ' Short.MaxValue, and so does any other data type.
                    maxLength = If(IsDBNull(row.Item("DATA_PRECISION")), maxLength, CInt(row.Item("DATA_PRECISION")))
                ElseIf row.Item("data_type").ToString = "VARCHAR2" Then
                    maxLength = CInt(row.Item("char_length"))
                End If
                ' Only these four columns have matching text boxes; all other columns of the table
                ' are read but ignored.
                Select Case row.Item("column_name").ToString
                    Case "FINE"
                        Me.FINE.MaxLength = maxLength
                    Case "MAXFINE"
                        Me.MAXFINE.MaxLength = maxLength
                    Case "GRACE"
                        Me.GRACE.MaxLength = maxLength
                    Case "MAXFINEGRACE"
                        Me.MAXFINEGRACE.MaxLength = maxLength
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: all three grids must be filled before Load_Edit, because Load_Edit ticks rows
    ''' by searching the grids for the constructor's ids. The load methods append with Rows.Add and
    ''' never clear, so each call adds the rows again.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_patrontype()
        Load_Itemclass()
        If _mode = OpenMode.New_Record Then
            Me.Text = getMessage("เพิ่มอัตราค่าปรับ")
        End If
        If _mode = OpenMode.Edit_Record Then
            Me.Text = getMessage("แก้ไขอัตราค่าปรับ")
            Load_Edit()
        End If
    End Sub

    ''' <summary>
    ''' Copies the check-all box's current Checked value into column 0 of every location row. This
    ''' reacts to mouse capture, not CheckedChanged, so when the CellContentClick handlers set
    ''' Checked in code, it does not fire and does not re-tick the whole grid.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked = True Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = True
                        ' Lets the form repaint between rows while the wait cursor shows, which
                        ' matters for long lists.
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same check-all behaviour as for locations, applied to the patron type grid.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllPttype.MouseCaptureChanged

        If dgvPatrontype.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllPttype.Checked = True Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(i).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same check-all behaviour as for locations, applied to the item class grid.
    ''' </summary>
    Private Sub ckbAllItem_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllItem.MouseCaptureChanged
        If dgvItemclass.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllItem.Checked = True Then
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(i).Cells(0).Value = True
                        System.Windows.Forms.Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(i).Cells(0).Value = False
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' Keeps ckbAllLocation in step after a tick changes. When it is on, any row that is unticked
    ''' or has no value turns it off. When it is off, it is turned on only if every row is ticked.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so Cells(0).Value already shows the click that
            ' raised this event.
            dgvLocation.EndEdit()
            If dgvLocation.Rows.Count > 0 Then
                Dim i As Integer = 0
                If ckbAllLocation.Checked = True Then
                    For idx As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(idx).Cells(0).Value Is Nothing Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CType(dgvLocation.Rows(idx).Cells(0).Value, Boolean) = False Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                Else
                    ' Counts ticked rows and stops at the first explicit False. Rows with no value
                    ' are skipped but not counted, so with 3 rows of True, True and Nothing, i
                    ' ends at 2 and the check-all box stays off.
                    If ckbAllLocation.Checked = False Then
                        For idx As Integer = 0 To dgvLocation.RowCount - 1
                            If dgvLocation.Rows(idx).Cells(0).Value Is Nothing Then
                                Continue For
                            ElseIf CType(dgvLocation.Rows(idx).Cells(0).Value, Boolean) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            ElseIf CType(dgvLocation.Rows(idx).Cells(0).Value, Boolean) = True Then
                                i = i + 1
                            End If
                        Next
                        ' Only when i reaches the row count, e.g. 3 of 3, is the check-all box
                        ' set.
                        If i = dgvLocation.Rows.Count Then
                            ckbAllLocation.Checked = True
                        End If
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same check-all sync as the location grid, applied to patron types and ckbAllPttype.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvPatrontype.EndEdit()
            If dgvPatrontype.Rows.Count > 0 Then
                Dim i As Integer = 0
                If ckbAllPttype.Checked = True Then
                    For idx As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(idx).Cells(0).Value Is Nothing Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CType(dgvPatrontype.Rows(idx).Cells(0).Value, Boolean) = False Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                Else
                    If ckbAllPttype.Checked = False Then
                        For idx As Integer = 0 To dgvPatrontype.RowCount - 1
                            If dgvPatrontype.Rows(idx).Cells(0).Value Is Nothing Then
                                Continue For
                            ElseIf CType(dgvPatrontype.Rows(idx).Cells(0).Value, Boolean) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            ElseIf CType(dgvPatrontype.Rows(idx).Cells(0).Value, Boolean) = True Then
                                i = i + 1
                            End If
                        Next
                        If i = dgvPatrontype.Rows.Count Then
                            ckbAllPttype.Checked = True
                        End If
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same check-all sync as the location grid, applied to item classes and ckbAllItem.
    ''' </summary>
    Private Sub dgvItemclass_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemclass.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvItemclass.EndEdit()
            If dgvItemclass.Rows.Count > 0 Then
                Dim i As Integer = 0
                If ckbAllItem.Checked = True Then
                    For idx As Integer = 0 To dgvItemclass.RowCount - 1
                        If dgvItemclass.Rows(idx).Cells(0).Value Is Nothing Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CType(dgvItemclass.Rows(idx).Cells(0).Value, Boolean) = False Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                Else
                    If ckbAllItem.Checked = False Then
                        For idx As Integer = 0 To dgvItemclass.RowCount - 1
                            If dgvItemclass.Rows(idx).Cells(0).Value Is Nothing Then
                                Continue For
                            ElseIf CType(dgvItemclass.Rows(idx).Cells(0).Value, Boolean) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            ElseIf CType(dgvItemclass.Rows(idx).Cells(0).Value, Boolean) = True Then
                                i = i + 1
                            End If
                        Next
                        If i = dgvItemclass.Rows.Count Then
                            ckbAllItem.Checked = True
                        End If
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the current row's tick when a click lands on a row, as judged by isMouseOnRow. Rows
    ''' are loaded with the string "False", which CType turns into False, so the first click on a
    ''' fresh row sets it True.
    ''' </summary>
    Private Sub dgvLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 AndAlso isMouseOnRow(dgvLocation) Then
            If CType(dgvLocation.CurrentRow.Cells("ColCheck1").Value, Boolean) = True Then
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the patron type tick in ColCheck2, with the same guard as the location grid.
    ''' </summary>
    Private Sub dgvPatrontype_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPatrontype.Click
        If dgvPatrontype.RowCount > 0 AndAlso isMouseOnRow(dgvPatrontype) Then
            If CType(dgvPatrontype.CurrentRow.Cells("ColCheck2").Value, Boolean) = True Then
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the item class tick in ColCheck3, with the same guard as the location grid.
    ''' </summary>
    Private Sub dgvItemclass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItemclass.Click
        If dgvItemclass.RowCount > 0 AndAlso isMouseOnRow(dgvItemclass) Then
            If CType(dgvItemclass.CurrentRow.Cells("ColCheck3").Value, Boolean) = True Then
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = False
            Else
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves only when all of these pass, in order: the four amounts are non-empty, the user
    ''' confirms, and each grid has at least one tick. Each failing check exits early, and the
    ''' Finally block still restores the cursor.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Checks the boxes in screen order and focuses the first empty one. Textbox_Leave clears
        ' any non-numeric entry, so such input is caught here as empty.
        If FINE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblfine.Text)
            FINE.Select()
            Exit Sub
        End If
        If MAXFINE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblmaxfine.Text)
            MAXFINE.Select()
            Exit Sub
        End If
        If GRACE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblgrace.Text)
            GRACE.Select()
            Exit Sub
        End If
        If MAXFINEGRACE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblmaxfinegrace.Text)
            MAXFINEGRACE.Select()
            Exit Sub
        End If
        Try
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()
                Dim rowcount_location As Integer = 0
                Dim rowcount_patrontype As Integer = 0
                Dim rowcount_itemclass As Integer = 0
                ' CType on a cell holding the string "False" or True gives the tick state; these
                ' counts only gate the save and are not passed on.
                For Each rowlocation As DataGridViewRow In dgvLocation.Rows
                    If CType(rowlocation.Cells(0).Value, Boolean) = True Then
                        rowcount_location = rowcount_location + 1
                    End If
                Next
                For Each rowitemclass As DataGridViewRow In dgvItemclass.Rows
                    If CType(rowitemclass.Cells(0).Value, Boolean) = True Then
                        rowcount_itemclass = rowcount_itemclass + 1
                    End If
                Next
                For Each rowpatrontype As DataGridViewRow In dgvPatrontype.Rows
                    If CType(rowpatrontype.Cells(0).Value, Boolean) = True Then
                        rowcount_patrontype = rowcount_patrontype + 1
                    End If
                Next

                ' Locations are checked first, then item classes, then patron types, so only the
                ' first grid with no tick is reported.
                If rowcount_location = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf rowcount_itemclass = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf rowcount_patrontype = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

            ' Setting DialogResult to OK closes a form shown with ShowDialog and lets the caller
            ' see the save succeeded. On failure the form stays open, since mergeFinerate has
            ' already shown its own message.
            If mergeFinerate() = True Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Allows only digits, backspace (8) and delete (127); setting e.Handled drops any other key
    ''' before it reaches the box.
    ''' </summary>
    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ch As Integer = Asc(e.KeyChar)
        'Check for a digit 
        If (ch >= 48 And ch <= 57) Then
            Return
        End If
        'Backspace
        If (ch = 8) Then
            Return
        End If
        If (ch = 127) Then
            Return
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Filters typing in the four amount boxes. Control characters 0–31 (backspace and Ctrl
    ''' shortcuts), comma, dot, digits and delete (127) pass through. Any other key, e.g. "a" (97),
    ''' is dropped.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles FINE.KeyPress, MAXFINE.KeyPress, GRACE.KeyPress, MAXFINEGRACE.KeyPress
        Dim ch As Integer = Asc(e.KeyChar)
        'Control character
        If (ch >= 0 And ch <= 31) Then
            Return
        End If
        'Comma
        If (ch = 44) Then
            Return
        End If
        'Dot
        If (ch = 46) Then
            Return
        End If
        'Check for a digit
        If (ch >= 48 And ch <= 57) Then
            Return
        End If
        'Delete
        If (ch = 127) Then
            Return
        End If
        e.Handled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Normalises an amount when focus leaves its box. An empty box becomes "0", a numeric entry
    ''' such as "1234.5" becomes "1,234.50", and anything else is cleared so btnSave_Click rejects
    ''' it.
    ''' </summary>
    Private Sub Textbox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FINE.Leave, MAXFINE.Leave, GRACE.Leave, MAXFINEGRACE.Leave
        Dim txtBox As TextBox = CType(sender, TextBox)
        If txtBox.Text = "" Then
            txtBox.Text = "0"
        Else
            If IsNumeric(txtBox.Text) Then
                txtBox.Text = CType(txtBox.Text, Double).ToString("#,##0.00")
            Else
                txtBox.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form for editing one existing row. It ticks the grid rows whose ids match the
    ''' constructor's key, then fills the four amount boxes from that row.
    ''' </summary>
    Private Sub Load_Edit()
        Try

            For Each lib_location As DataGridViewRow In dgvLocation.Rows
                ' Compares as strings because grid cells hold the ids as text from ToString in the
                ' load methods.
                If lib_location.Cells("Collocationid").Value.ToString = _getLocationid Then
                    lib_location.Cells("ColCheck1").Value = True
                End If
            Next

            For Each patrontype As DataGridViewRow In dgvPatrontype.Rows
                If patrontype.Cells("Colpttypeid").Value.ToString = _getPttypeid Then
                    patrontype.Cells("ColCheck2").Value = True
                End If
            Next

            For Each itemclass As DataGridViewRow In dgvItemclass.Rows
                If itemclass.Cells("Colitemclassid").Value.ToString = _getItemclassid Then
                    itemclass.Cells("ColCheck3").Value = True
                End If
            Next

            ' Inner-joins the three lookup tables, so a policy row whose location, patron type or
            ' item class is missing from them returns no data.
            strSQL = "select a.*"
            strSQL &= " from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i"
            strSQL &= " where a.locationid = l.locationid"
            strSQL &= " and a.pttypeid = p.pttypeid"
            strSQL &= " and a.itemclassid = i.itemclassid"
            strSQL &= " and a.pttypeid = :pttypeid"
            strSQL &= " and a.locationid = :locationid"
            strSQL &= " and a.itemclassid = :itemclassid"

            ' The bind values are the same ids used to tick the grids above.
            Dim arr(2) As Database.SQLParam
            arr(0) = New Database.SQLParam(":pttypeid", _getPttypeid, OracleDbType.Varchar2, 100)
            arr(1) = New Database.SQLParam(":locationid", _getLocationid, OracleDbType.Varchar2, 100)
            arr(2) = New Database.SQLParam(":itemclassid", _getItemclassid, OracleDbType.Varchar2, 100)

            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(strSQL, arr)
            ' When no row matches, the amount boxes keep their current text.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then

            Else
                Dim editdate As String = ""
                ' Fills the boxes in the same "#,##0.00" format Textbox_Leave produces; if several
                ' rows came back, the last one's values would stay.
                For Each row As DataRow In dt.Rows
                    FINE.Text = CDbl(row("fine")).ToString("#,##0.00")
                    MAXFINE.Text = CDbl(row("maxfine")).ToString("#,##0.00")
                    GRACE.Text = CDbl(row("grace")).ToString("#,##0.00")
                    MAXFINEGRACE.Text = CDbl(row("maxfinegrace")).ToString("#,##0.00")
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one location row per query result. The columns are the tick (the string "False"),
    ''' the location initial, the name and the id, which later lookups read as Collocationid.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(cirfunc.sql_location())
            With dt
                Dim n As Integer = .Rows.Count - 1
                For rowIndex As Integer = 0 To n
                    dgvLocation.Rows.Add(CStr(False), .Rows(rowIndex).Item("locationinitial").ToString, .Rows(rowIndex).Item("locationnamethai").ToString, .Rows(rowIndex).Item("locationid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one patron type row per query result: the tick, the name and the id, which later
    ''' lookups read as Colpttypeid.
    ''' </summary>
    Private Sub Load_patrontype()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(cirfunc.sql_pttype())
            With dt
                Dim n As Integer = .Rows.Count - 1
                For rowIndex As Integer = 0 To n
                    dgvPatrontype.Rows.Add(CStr(False), .Rows(rowIndex).Item("pttypenamethai").ToString, .Rows(rowIndex).Item("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one item class row per query result: the tick, the name and the id, which later
    ''' lookups read as Colitemclassid.
    ''' </summary>
    Private Sub Load_Itemclass()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(cirfunc.sql_itemclass())
            With dt
                Dim n As Integer = dt.Rows.Count - 1
                For rowIndex As Integer = 0 To n
                    dgvItemclass.Rows.Add(CStr(False), .Rows(rowIndex).Item("itemclassname").ToString, .Rows(rowIndex).Item("itemclassid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Upserts one lib_ptpolicy row for every ticked location × patron type × item class
    ''' combination, all with the same four amounts. For example, 2 locations, 3 patron types and 4
    ''' item classes give 24 MERGE runs. All of them run in one transaction, so a single failure
    ''' rolls back every change. Returns False if the connection cannot open or any statement fails.
    ''' </summary>
    Public Function mergeFinerate() As Boolean

        Dim Result As Boolean = True
        Dim ks() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim update_date As String = ""
        Dim dbExe As New DbExecute
        With dbExe

            ' When the connection cannot open, this reports error part 3 and returns False without
            ' starting a transaction.
            If Not .OpenConn() Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "3") & vbCrLf &
                               .GetError, "",
                               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Result = False
            Else

                ' One command is reused for every combination and enlisted in the transaction, so
                ' the loop's writes commit or roll back together.
                Dim cmd As OracleCommand = dbExe.Conn.CreateCommand
                Dim tran As OracleTransaction = .Conn.BeginTransaction
                cmd.Transaction = tran

                Try
                    Dim loc As String = ""
                    Dim pty As String = ""
                    Dim itc As String = ""

                    ' MERGE against dual updates the four amounts when the key row exists and
                    ' inserts it otherwise. The insert branch uses separate placeholder names
                    ' (suffix 1) so every placeholder has its own parameter.
                    strSQL = " merge into lib_ptpolicy using dual on "
                    strSQL &= " (pttypeid = :pttypeid and locationid = :locationid and itemclassid = :itemclassid)"
                    strSQL &= "  when matched then"
                    strSQL &= "  update set fine = :fine, maxfine = :maxfine, grace = :grace, maxfinegrace = :maxfinegrace"
                    strSQL &= "  when not matched then"
                    strSQL &= "  insert (pttypeid, locationid, itemclassid, fine, maxfine, grace, maxfinegrace)"
                    strSQL &= "  values( :pttypeid1, :locationid1, :itemclassid1, :fine1, :maxfine1, :grace1, :maxfinegrace1)"

                    For Each location As DataGridViewRow In dgvLocation.Rows
                        If CType(location.Cells(0).Value, Boolean) = True Then
                            loc = location.Cells("Collocationid").Value.ToString
                            For Each patrontype As DataGridViewRow In dgvPatrontype.Rows
                                If CType(patrontype.Cells(0).Value, Boolean) = True Then
                                    pty = patrontype.Cells("Colpttypeid").Value.ToString
                                    For Each itemclass As DataGridViewRow In dgvItemclass.Rows
                                        If CType(itemclass.Cells(0).Value, Boolean) = True Then
                                            itc = itemclass.Cells("Colitemclassid").Value.ToString
                                            ' Parameters are cleared for each combination and
                                            ' re-added in the exact order their placeholders
                                            ' appear in the SQL. ODP.NET binds by position unless
                                            ' BindByName is set, so reordering these Adds would
                                            ' put values in the wrong columns.
                                            cmd.Parameters.Clear()
                                            cmd.Parameters.Add(":pttypeid", pty)
                                            cmd.Parameters.Add(":locationid", loc)
                                            cmd.Parameters.Add(":itemclassid", itc)
                                            ' Commas from the display format are stripped before
                                            ' binding, so "1,234.50" is sent as "1234.50".
                                            cmd.Parameters.Add(":fine", Replace(FINE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":maxfine", Replace(MAXFINE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":grace", Replace(GRACE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":maxfinegrace", Replace(MAXFINEGRACE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":pttypeid1", pty)
                                            cmd.Parameters.Add(":locationid1", loc)
                                            cmd.Parameters.Add(":itemclassid1", itc)
                                            cmd.Parameters.Add(":fine1", Replace(FINE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":maxfine1", Replace(MAXFINE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":grace1", Replace(GRACE.Text.Trim, ",", ""))
                                            cmd.Parameters.Add(":maxfinegrace1", Replace(MAXFINEGRACE.Text.Trim, ",", ""))

                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                    ' Reached only if every MERGE succeeded. If nothing were ticked, the commit
                    ' would change nothing and the method would still return True.
                    tran.Commit()
                Catch ex As Exception
                    Result = False
                    tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & Chr(13) & Chr(10) & ex.Message, "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    ' The connection is closed on both success and rollback.
                    dbExe.CloseConn()
                End Try

            End If
        End With
        Return Result
    End Function

    ''' <summary>
    ''' Deletes the single lib_ptpolicy row with the given location, patron type and item class.
    ''' Success is judged by GetError after Execute: code 6.1 is shown when GetError reports text,
    ''' and 6.2 when an exception is thrown.
    ''' </summary>
    Private Function DelBlock(ByVal locationid As String, ByVal pttypeid As String, ByVal itemclassid As String) As Boolean
        Try
            strSQL = "delete from lib_ptpolicy"
            strSQL &= " where pttypeid = :pttypeid"
            strSQL &= " and locationid = :locationid"
            strSQL &= " and itemclassid = :itemclassid"

            Dim arr(2) As Database.SQLParam
            arr(0) = New Database.SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, 100)
            arr(1) = New Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)
            arr(2) = New Database.SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, 100)

            Dim db As New Database.DbExecute
            db.Execute(strSQL, arr)
            ' Execute reports failure through GetError rather than by throwing, so any text there
            ' means the delete failed.
            If db.GetError = "" Then
                Return True
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & Chr(13) & Chr(10) &
                                getMessage("ไม่สามารถแก้ไขข้อมูลสาขา {0} vbCrLf ประเภททรัพยากร {1} vbCrLf ประเภทสมาชิก {2} ได้", {_locationname, _itemclassname, _pttypename}) & Chr(13) & Chr(10) & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & Chr(13) & Chr(10) &
                                getMessage("ไม่สามารถแก้ไขข้อมูลสาขา {0} vbCrLf ประเภททรัพยากร {1} vbCrLf ประเภทสมาชิก {2} ได้", {_locationname, _itemclassname, _pttypename}) & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
