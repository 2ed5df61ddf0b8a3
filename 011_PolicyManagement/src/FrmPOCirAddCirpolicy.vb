' Creates or edits circulation policy rows in LIB_PTPOLICY, each keyed by a location, a patron
' type and an item class. The constructor caps the numeric text boxes at their column sizes, read
' from the Oracle data dictionary. Refresh then fills three checkbox grids and, in edit mode,
' ticks the rows matching the ids given to the constructor and loads that policy's values.
' Select-all checkboxes and grid rows keep each other in step through mouse-capture and cell-click
' handlers. Save validates, asks for confirmation and calls mergeCirpolicy, which upserts one row
' per ticked combination inside a single transaction.
Imports System.Data.OleDb
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.ComponentModel

Public Class FrmPOCirAddCirpolicy
    ''' <summary>
    ''' Shared SQL text for the constructor, Load_Edit and mergeCirpolicy; each of them overwrites
    ''' it before use, so nothing carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""

    Const FormID As Integer = 168
    Dim DbExecute As DbExecute
    Dim _mode As OpenMode
    Dim _locationname As String = ""
    Dim _itemclassname As String = ""
    Dim _pttypename As String = ""
    Dim _getLocationid As String
    Dim _getItemclassid As String = ""
    Dim _getPttypeid As String = ""
    ''' <summary>
    ''' Server date as yyyyMMdd, read once when the form is built. DefaultDueDate_CloseUp compares
    ''' picked dates against it.
    ''' </summary>
    Dim serverDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

    ''' <summary>
    ''' The three ids default to empty. They are stored for every mode, but only Load_Edit reads
    ''' them, to tick grid rows and to bind its query.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional itemclassid As String = "", Optional locationid As String = "", Optional pttypeid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        _mode = mode


        ' Add any initialization after the InitializeComponent() call.
        _getItemclassid = itemclassid
        _getLocationid = locationid
        _getPttypeid = pttypeid

        ' Any failure here leaves each text box at its designer limit, and construction goes on.
        Try

            ' Reads the type and size of every LIB_PTPOLICY column so each matching text box
            ' cannot hold more characters than its column.
            strSQL = "select column_name, data_type ,DATA_PRECISION,data_scale,char_length  " _
                                        & " from user_tab_columns where table_name = 'LIB_PTPOLICY'"
            Dim db = New BelsaVik.Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            Dim itmp As Integer = 32767
            For Each dr As DataRow In dt.Rows
                ' Reset for each column to 32767, the TextBox default maximum, which is kept for a
                ' NUMBER with no precision and for other types.
                itmp = 32767
                If dr("data_type").ToString = "NUMBER" Then
                    ' A NUMBER(3) column gives precision 3, so its box takes at most three digits
                    ' (up to 999). A VARCHAR2 column uses its character length instead.
                    itmp = If(IsDBNull(dr("DATA_PRECISION")), itmp, dr("DATA_PRECISION"))
                ElseIf dr("data_type").ToString = "VARCHAR2" Then
                    itmp = dr("char_length")
                End If
                Select Case dr("column_name").ToString
                    Case "CIRPERIOD"
                        CIRPERIOD.MaxLength = itmp
                    ' This column is matched but nothing is set, because its value comes from the
                    ' DefaultDueDate picker and not from a text box.
                    Case "DEFAULTDUEDATE"

                    Case "MAXREPEATITEMHOLD"
                        MAXREPEATITEMHOLD.MaxLength = itmp
                    Case "MAXRENEWALBORROWING"
                        MAXRENEWALBORROWING.MaxLength = itmp
                    Case "RENEWDAYBEFOREDUE"
                        RENEWDAYBEFOREDUE.MaxLength = itmp
                    Case "DAYBEFORDUEDATE"
                        DAYBEFORDUEDATE.MaxLength = itmp
                    Case "MAXDAYBLOCK"
                        MAXDAYBLOCK.MaxLength = itmp
                    Case "MAXHOLD"
                        MAXHOLD.MaxLength = itmp
                End Select
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Grids must be filled before Load_Edit runs, because Load_Edit ticks the rows that are
    ''' already in them.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_patrontype()
        Load_Itemclass()

        If _mode = OpenMode.Edit_Record Then
            Load_Edit()
        End If

    End Sub

    ''' <summary>
    ''' Copies the select-all state onto every row's first cell. It handles MouseCaptureChanged
    ''' rather than CheckedChanged, so code that sets ckbAllLocation.Checked, as the cell-click
    ''' handler does, does not rewrite the rows.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then


            Try
                Me.Cursor = Cursors.WaitCursor

                If ckbAllLocation.Checked = True Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = True
                        ' Pumps pending messages after each row so the grid repaints during long
                        ' lists.
                        Application.DoEvents()
                    Next

                Else
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                ' The cursor is reset here too, because an exception skips the reset at the end of
                ' the Try.
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same select-all rule as for locations, applied to the patron type grid.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllPttype.MouseCaptureChanged
        If dgvPatrontype.RowCount > 0 Then


            Try
                Me.Cursor = Cursors.WaitCursor

                If ckbAllPttype.Checked = True Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next

                Else
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same select-all rule as for locations, applied to the item class grid.
    ''' </summary>
    Private Sub ckbAllItem_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllItem.MouseCaptureChanged
        If dgvItemclass.RowCount > 0 Then


            Try
                Me.Cursor = Cursors.WaitCursor

                If ckbAllItem.Checked = True Then
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next

                Else
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Keeps the select-all box in step with the rows after a checkbox click: any unticked row
    ''' clears it, and a fully ticked grid sets it.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so that Cells(0).Value already holds the state the
            ' user just clicked.
            dgvLocation.EndEdit()


            If dgvLocation.Rows.Count > 0 Then
                Dim count As Integer = 0

                ' While select-all is on, the first row that is empty or false turns it off. The
                ' loop stops there, since one such row is enough.
                If ckbAllLocation.Checked = True Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        If IsNothing(dgvLocation.Rows(i).Cells(0).Value) Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        ElseIf CBool(dgvLocation.Rows(i).Cells(0).Value) = False Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        End If
                    Next
                Else
                    If ckbAllLocation.Checked = False Then

                        ' Empty cells are skipped and not counted. With three rows where one is
                        ' still Nothing, count ends at 2, not 3, so select-all stays off.
                        For i As Integer = 0 To dgvLocation.RowCount - 1
                            If IsNothing(dgvLocation.Rows(i).Cells(0).Value) Then
                                Continue For
                            Else
                                If CBool(dgvLocation.Rows(i).Cells(0).Value) = False Then
                                    ' A false row means not all are ticked, so the method leaves
                                    ' without changing select-all.
                                    Me.Cursor = Cursors.Default : Exit Sub
                                ElseIf CBool(dgvLocation.Rows(i).Cells(0).Value) = True Then
                                    count += 1
                                End If
                            End If
                        Next
                        If count = dgvLocation.Rows.Count Then
                            ckbAllLocation.Checked = True

                        End If
                    End If
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same sync rule as dgvLocation_CellContentClick, applied to patron types and ckbAllPttype.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvPatrontype.EndEdit()


            If dgvPatrontype.Rows.Count > 0 Then
                Dim count As Integer = 0

                If ckbAllPttype.Checked = True Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        If IsNothing(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        ElseIf CBool(dgvPatrontype.Rows(i).Cells(0).Value) = False Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        End If
                    Next
                Else
                    If ckbAllPttype.Checked = False Then

                        For i As Integer = 0 To dgvPatrontype.RowCount - 1
                            If IsNothing(dgvPatrontype.Rows(i).Cells(0).Value) Then
                                Continue For
                            Else
                                If CBool(dgvPatrontype.Rows(i).Cells(0).Value) = False Then
                                    Me.Cursor = Cursors.Default : Exit Sub
                                ElseIf CBool(dgvPatrontype.Rows(i).Cells(0).Value) = True Then
                                    count += 1
                                End If
                            End If
                        Next
                        If count = dgvPatrontype.Rows.Count Then
                            ckbAllPttype.Checked = True

                        End If
                    End If
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same sync rule as dgvLocation_CellContentClick, applied to item classes and ckbAllItem.
    ''' </summary>
    Private Sub dgvItemclass_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemclass.CellContentClick

        Try
            Me.Cursor = Cursors.WaitCursor
            dgvItemclass.EndEdit()


            If dgvItemclass.Rows.Count > 0 Then
                Dim count As Integer = 0

                If ckbAllItem.Checked = True Then
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        If IsNothing(dgvItemclass.Rows(i).Cells(0).Value) Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        ElseIf CBool(dgvItemclass.Rows(i).Cells(0).Value) = False Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default : Exit Sub
                        End If
                    Next
                Else
                    If ckbAllItem.Checked = False Then

                        For i As Integer = 0 To dgvItemclass.RowCount - 1
                            If IsNothing(dgvItemclass.Rows(i).Cells(0).Value) Then
                                Continue For
                            Else
                                If CBool(dgvItemclass.Rows(i).Cells(0).Value) = False Then
                                    Me.Cursor = Cursors.Default : Exit Sub
                                ElseIf CBool(dgvItemclass.Rows(i).Cells(0).Value) = True Then
                                    count += 1
                                End If
                            End If
                        Next
                        If count = dgvItemclass.Rows.Count Then
                            ckbAllItem.Checked = True

                        End If
                    End If
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception

            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the current row's check cell. CBool reads the "False" string the loaders put there,
    ''' and an empty cell, as false, so either one becomes True.
    ''' </summary>
    Private Sub dgvLocation_Click(sender As Object, e As EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 Then

            If CBool(dgvLocation.CurrentRow.Cells("ColCheck1").Value) = True Then
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles the current patron type row's check cell, with the same rule as dgvLocation_Click.
    ''' </summary>
    Private Sub dgvPatrontype_Click(sender As Object, e As EventArgs) Handles dgvPatrontype.Click
        If dgvPatrontype.RowCount > 0 Then

            If CBool(dgvPatrontype.CurrentRow.Cells("ColCheck2").Value) = True Then
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the current item class row's check cell, with the same rule as dgvLocation_Click.
    ''' </summary>
    Private Sub dgvItemclass_Click(sender As Object, e As EventArgs) Handles dgvItemclass.Click
        If dgvItemclass.RowCount > 0 Then

            If CBool(dgvItemclass.CurrentRow.Cells("ColCheck3").Value) = True Then
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = False
            Else
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks that the required boxes are filled, asks for confirmation, checks that each grid has
    ''' at least one ticked row, then writes with mergeCirpolicy.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Required boxes are checked in this order. The first blank one gets a message built from
        ' its label text and takes the focus. MAXREPEATITEMHOLD is not among them.
        If CIRPERIOD.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblcirperiod.Text)
            CIRPERIOD.Select()
            Exit Sub
        ElseIf MAXRENEWALBORROWING.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblMAXRENEWALBORROWING.Text)
            MAXRENEWALBORROWING.Select()
            Exit Sub
        ElseIf MAXHOLD.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblMAXHOLD.Text)
            MAXHOLD.Select()
            Exit Sub
        ElseIf MAXDAYBLOCK.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblMAXDAYBLOCK.Text)
            MAXDAYBLOCK.Select()
            Exit Sub
        ElseIf RENEWDAYBEFOREDUE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblRENEWDAYBEFOREDUE.Text)
            RENEWDAYBEFOREDUE.Select()
            Exit Sub
        ElseIf DAYBEFORDUEDATE.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblDAYBEFORDUEDATE.Text)
            DAYBEFORDUEDATE.Select()
            Exit Sub
        End If
        Try
            ' Answering No leaves at the Else branch below, before anything is counted or written.
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' icheck1 counts locations, icheck2 patron types and icheck3 item classes. Each
                ' grid needs at least one tick, because mergeCirpolicy writes the cross product of
                ' all three.
                Dim icheck1 As Integer, icheck2 As Integer, icheck3 As Integer
                icheck1 = 0 : icheck2 = 0 : icheck3 = 0

                For Each drow As DataGridViewRow In dgvLocation.Rows

                    If CBool(drow.Cells(0).Value) = True Then icheck1 += 1
                Next
                For Each drow As DataGridViewRow In dgvItemclass.Rows

                    If CBool(drow.Cells(0).Value) = True Then icheck3 += 1
                Next
                For Each drow As DataGridViewRow In dgvPatrontype.Rows

                    If CBool(drow.Cells(0).Value) = True Then icheck2 += 1
                Next
                ' Messages appear in the order location, item class, patron type, and only the
                ' first empty grid is reported.
                If icheck1 = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If icheck3 = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If icheck2 = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' DialogResult is set only when the merge commits, so a failed save keeps the form
            ' open with the user's input.
            If mergeCirpolicy() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception

        Finally

            ' Finally also runs on each Exit Sub inside the Try, so the wait cursor is always
            ' cleared.
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub
    ''' <summary>
    ''' Typed characters are limited to digits, backspace (8) and code 127. Minus signs, decimal
    ''' points and spaces are swallowed by setting Handled.
    ''' </summary>
    Private Sub txtNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _
                CIRPERIOD.KeyPress, DAYBEFORDUEDATE.KeyPress, MAXHOLD.KeyPress,
            MAXDAYBLOCK.KeyPress, MAXRENEWALBORROWING.KeyPress, RENEWDAYBEFOREDUE.KeyPress

        Select Case Asc(e.KeyChar)

            Case 48 To 57

            Case 8

            Case 127

            Case Else

                e.Handled = True

        End Select

    End Sub


    Private Sub txtAmount_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

        Select Case Asc(e.KeyChar)

            Case 0 To 31

            Case 44 'comma

            Case 46 '.

            Case 48 To 57

            Case 127

            Case Else

                e.Handled = True

        End Select

    End Sub

    ''' <summary>
    ''' An empty text makes mergeCirpolicy store "-" as the default due date, whatever the picker
    ''' still holds.
    ''' </summary>
    Private Sub btnClearDueDate_Click(sender As Object, e As EventArgs) Handles btnClearDueDate.Click
        txtDueDate.Text = ""
    End Sub

    ''' <summary>
    ''' Mono raises no CloseUp: its calendar closes by handing the focus back to the picker.
    ''' </summary>
    Private dueDateDropped As Boolean
    ''' <summary>
    ''' Records that the calendar opened, so that the next GotFocus can run the close-up check.
    ''' </summary>
    Private Sub DefaultDueDate_DropDown(sender As Object, e As EventArgs) Handles DefaultDueDate.DropDown
        dueDateDropped = True
    End Sub
    ''' <summary>
    ''' Runs the close-up check when the focus comes back after a drop-down. CloseUp clears the
    ''' flag, so the check runs at most once per drop-down, even where both events fire.
    ''' </summary>
    Private Sub DefaultDueDate_GotFocus(sender As Object, e As EventArgs) Handles DefaultDueDate.GotFocus
        If dueDateDropped Then DefaultDueDate_CloseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Accepts only a date strictly after the server date; an invalid pick clears the display text.
    ''' </summary>
    Private Sub DefaultDueDate_CloseUp(sender As Object, e As EventArgs) Handles DefaultDueDate.CloseUp
        dueDateDropped = False
        ' Both sides are fixed-width yyyyMMdd strings, so string order equals date order. Picking
        ' the server's own day gives equal strings, and that day is refused.
        If Not (serverDate < DefaultDueDate.Value.ToString("yyyyMMdd")) Then
            MessageBox.Show(getMessage("กรุณาเลือกวันที่ใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDueDate.Text = ""
        Else
            txtDueDate.Text = Format(DefaultDueDate.Value, "d MMM yyyy").ToString
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills an empty box with "0" when the focus leaves it. Boxes never entered keep their text,
    ''' so btnSave can still find them blank.
    ''' </summary>
    Private Sub Textbox_Leave(sender As Object, e As EventArgs) Handles CIRPERIOD.Leave, DAYBEFORDUEDATE.Leave, MAXHOLD.Leave,
            MAXDAYBLOCK.Leave, MAXRENEWALBORROWING.Leave, RENEWDAYBEFOREDUE.Leave
        Dim txt As TextBox = CType(sender, TextBox)
        If txt.Text = "" Then txt.Text = "0"
    End Sub


    ''' <summary>
    ''' Ticks the grid rows whose ids match the constructor arguments, then copies the stored
    ''' policy's values into the controls.
    ''' </summary>
    Private Sub Load_Edit()
        Try
            ' Compares the id column as text with the stored id, so every row with an equal id is
            ' ticked.
            For Each row As DataGridViewRow In dgvLocation.Rows
                If row.Cells("Collocationid").Value.ToString = _getLocationid Then
                    row.Cells("ColCheck1").Value = True
                End If
            Next
            For Each row As DataGridViewRow In dgvPatrontype.Rows
                If row.Cells("Colpttypeid").Value.ToString = _getPttypeid Then
                    row.Cells("ColCheck2").Value = True
                End If
            Next
            For Each row As DataGridViewRow In dgvItemclass.Rows
                If row.Cells("Colitemclassid").Value.ToString = _getItemclassid Then
                    row.Cells("ColCheck3").Value = True
                End If
            Next

            ' The joins mean the policy loads only while its location, patron type and item class
            ' rows all still exist.
            strSQL = "select a.*"
            strSQL += " from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i"
            strSQL += " where a.locationid = l.locationid"
            strSQL += " and a.pttypeid = p.pttypeid"
            strSQL += " and a.itemclassid = i.itemclassid"
            strSQL += " and a.pttypeid = :pttypeid"
            strSQL += " and a.locationid = :locationid"
            strSQL += " and a.itemclassid = :itemclassid"

            ' Bound as Varchar2 parameters, in the same order as the placeholders appear in the
            ' query.
            Dim SQLParam() As SQLParam = {New SQLParam(":pttypeid", _getPttypeid, OracleDbType.Varchar2, 100),
            New SQLParam(":locationid", _getLocationid, OracleDbType.Varchar2, 100),
            New SQLParam(":itemclassid", _getItemclassid, OracleDbType.Varchar2, 100)}

            Dim dtResult As New DataTable
            Dim dbExe As New DbExecute

            dtResult = dbExe.GetRows(strSQL, SQLParam)
            ' With no matching row the controls keep their designer values and no error is shown.
            If dtResult Is Nothing OrElse dtResult.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim strDefault As String = ""

            ' If several rows were returned, the last one's values stay in the controls.
            For Each drow As DataRow In dtResult.Rows
                strDefault = drow.Item("DEFAULTDUEDATE").ToString
                ' "-" and empty both mean no default due date. This matches the "-" that
                ' mergeCirpolicy writes when none is chosen.
                If strDefault <> "-" And strDefault <> "" Then
                    DefaultDueDate.Value = BelsaVik.Dates.DateTime.to_ShortDate(strDefault)
                    txtDueDate.Text = Format(DefaultDueDate.Value, "d MMM yyyy").ToString
                End If

                ' Flag "1" selects the hour radio button. Any other value clears it, which changes
                ' the unit label through rbtperiodhour_CheckedChanged.
                If drow.Item("cirperiodtype").ToString = "1" Then
                    rbtperiodhour.Checked = True
                Else
                    rbtperiodhour.Checked = False
                End If
                CIRPERIOD.Text = drow.Item("cirperiod").ToString
                MAXRENEWALBORROWING.Text = drow.Item("maxrenewalborrowing").ToString
                MAXHOLD.Text = drow.Item("maxhold").ToString
                MAXREPEATITEMHOLD.Text = drow.Item("MAXREPEATITEMHOLD").ToString
                MAXDAYBLOCK.Text = drow.Item("maxdayblock").ToString
                RENEWDAYBEFOREDUE.Text = drow.Item("renewdaybeforedue").ToString
                DAYBEFORDUEDATE.Text = drow.Item("daybeforduedate").ToString

            Next
        Catch ex As Exception
            Dim msg As String

            ' The third part is 1 here; the other loaders use 2, 3 and 4, and the merge uses 5.
            msg = String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1")
            MessageBox.Show(msg + vbCrLf + ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Appends one row per location: check cell, initial, Thai name, id. The values must follow the
    ''' grid's column order, since Load_Edit and mergeCirpolicy read the id column by name.
    ''' </summary>
    Private Sub Load_location()

        Try
            Dim dt As New DataTable
            Dim DbExecute As New DbExecute

            dt = DbExecute.GetRows(cirfunc.sql_location)

            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    ' CStr(False) puts the string "False" in the check cell. CBool reads it back
                    ' as false everywhere else.
                    dgvLocation.Rows.Add(CStr(False), .Rows(i).Item("locationinitial").ToString, .Rows(i).Item("locationnamethai").ToString, .Rows(i).Item("locationid").ToString)
                Next

            End With

        Catch ex As Exception
            Dim msg As String

            msg = String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1")
            MessageBox.Show(msg + vbCrLf + ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Appends one row per patron type: check cell, Thai name, id.
    ''' </summary>
    Private Sub Load_patrontype()

        Try
            Dim dt As New DataTable
            Dim DbExecute As New DbExecute

            dt = DbExecute.GetRows(cirfunc.sql_pttype)

            With dt

                For i As Integer = 0 To .Rows.Count - 1
                    dgvPatrontype.Rows.Add(CStr(False), .Rows(i).Item("pttypenamethai").ToString, .Rows(i).Item("pttypeid").ToString)
                Next

            End With

        Catch ex As Exception
            Dim msg As String
            msg = String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1")
            MessageBox.Show(msg + vbCrLf + ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one row per item class: check cell, name, id.
    ''' </summary>
    Private Sub Load_Itemclass()

        Try
            Dim dt As New DataTable
            Dim dbExe As New DbExecute

            dt = dbExe.GetRows(cirfunc.sql_itemclass)

            With dt

                For i As Integer = 0 To dt.Rows.Count - 1
                    dgvItemclass.Rows.Add(CStr(False), .Rows(i).Item("itemclassname").ToString, .Rows(i).Item("itemclassid").ToString)
                Next

            End With

        Catch ex As Exception

            Dim msg As String

            msg = String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1")
            MessageBox.Show(msg + vbCrLf + ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True unless the write fails. For every ticked location, patron type and item class
    ''' it runs one MERGE inside a single transaction, so 2 locations, 3 patron types and 1 item
    ''' class give 6 upserts, all committed or all rolled back.
    ''' </summary>
    Public Function mergeCirpolicy() As Boolean
        mergeCirpolicy = True
        Dim servername As String()
        servername = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim getValue As String = ""
        Dim getVariable() As String

        ' An empty text, "0", a fixed no-data text or "-" stores the sentinel "-". Otherwise the
        ' picker's date is stored as yyyyMMdd.
        If txtDueDate.Text = "" Or txtDueDate.Text = "0" Or txtDueDate.Text = "ไม่มีข้อมูล" Or txtDueDate.Text = "-" Then
            getVariable = {"-"}
        Else
            getVariable = {Format(DefaultDueDate.Value, "yyyyMMdd").ToString}
        End If

        Dim db = New BelsaVik.Database.DbExecute
        Dim cn As OracleConnection = Nothing

        If db.OpenConn(cn) Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand()

            ' Every MERGE below runs in this one transaction, so no partial set of policies is
            ' ever committed.
            Dim oraTrans As OracleTransaction = db.Conn.BeginTransaction()

            cmd.Transaction = oraTrans

            Try

                Dim locationid As String = ""
                Dim ptypeid As String = ""
                Dim itemclassid As String = ""

                ' Updates the row with the same three ids or inserts it. The insert branch uses
                ' its own placeholder names (suffix 1), so each placeholder in the text has its
                ' own parameter.
                strSQL = " merge into lib_ptpolicy using dual on "
                strSQL += " (pttypeid = :pttypeid And locationid = :locationid And itemclassid = :itemclassid)"
                strSQL += " when matched then "
                strSQL += " Update Set cirperiodtype = :cirperiodtype, cirperiod = :cirperiod, maxrenewalborrowing = :maxrenewalborrowing, "
                strSQL += "  maxhold = :maxhold , maxrepeatitemhold = :maxrepeatitemhold ,defaultduedate = :defaultduedate, maxdayblock = :maxdayblock ,"
                strSQL += "  renewdaybeforedue = :renewdaybeforedue , daybeforduedate = :daybeforduedate"
                strSQL += " when Not matched then"
                strSQL += " insert(pttypeid, locationid, itemclassid, cirperiodtype, cirperiod,"
                strSQL += "  maxrenewalborrowing, maxhold, maxrepeatitemhold, defaultduedate, maxdayblock,"
                strSQL += "  renewdaybeforedue, daybeforduedate)"
                strSQL += " values( :pttypeid1, :locationid1, :itemclassid1, :cirperiodtype1, :cirperiod1, "
                strSQL += "  :maxrenewalborrowing1, :maxhold1, :maxrepeatitemhold1, :defaultduedate1, :maxdayblock1,"
                strSQL += "  :renewdaybeforedue1, :daybeforduedate1)"

                ' Nested loops build the cross product of the ticked rows in the three grids. The
                ' outer id variables keep their value across the inner loops.
                For Each drow As DataGridViewRow In dgvLocation.Rows
                    If CBool(drow.Cells(0).Value) = True Then
                        locationid = drow.Cells("Collocationid").Value.ToString
                        For Each drowType As DataGridViewRow In dgvPatrontype.Rows
                            If CBool(drowType.Cells(0).Value) = True Then
                                ptypeid = drowType.Cells("Colpttypeid").Value.ToString
                                For Each drowClass As DataGridViewRow In dgvItemclass.Rows
                                    If CBool(drowClass.Cells(0).Value) = True Then
                                        itemclassid = drowClass.Cells("Colitemclassid").Value.ToString
                                        ' Parameters are cleared for each combination. They are
                                        ' added in exactly the order their placeholders appear in
                                        ' the SQL, so binding matches whether the command binds by
                                        ' name or by position; keep that order when editing the
                                        ' statement.
                                        cmd.Parameters.Clear()
                                        cmd.Parameters.Add(":pttypeid", ptypeid)
                                        cmd.Parameters.Add(":locationid", locationid)
                                        cmd.Parameters.Add(":itemclassid", itemclassid)
                                        cmd.Parameters.Add(":cirperiodtype", If(rbtperiodhour.Checked = True, "1", "0"))
                                        cmd.Parameters.Add(":cirperiod", CIRPERIOD.Text.Trim)
                                        cmd.Parameters.Add(":maxrenewalborrowing", MAXRENEWALBORROWING.Text.Trim)
                                        cmd.Parameters.Add(":maxhold", MAXHOLD.Text.Trim)
                                        cmd.Parameters.Add(":maxrepeatitemhold", MAXREPEATITEMHOLD.Text.Trim)
                                        cmd.Parameters.Add(":defaultduedate", getVariable(0))
                                        cmd.Parameters.Add(":maxdayblock", MAXDAYBLOCK.Text.Trim)
                                        cmd.Parameters.Add(":renewdaybeforedue", RENEWDAYBEFOREDUE.Text.Trim)
                                        cmd.Parameters.Add(":daybeforduedate", DAYBEFORDUEDATE.Text.Trim)

                                        ' The insert values repeat the update values under the
                                        ' suffixed names. The ids here come from the current
                                        ' combination, not from the ON clause.
                                        cmd.Parameters.Add(":pttypeid1", ptypeid)
                                        cmd.Parameters.Add(":locationid1", locationid)
                                        cmd.Parameters.Add(":itemclassid1", itemclassid)
                                        cmd.Parameters.Add(":cirperiodtype1", If(rbtperiodhour.Checked = True, "1", "0"))
                                        cmd.Parameters.Add(":cirperiod1", CIRPERIOD.Text.Trim)
                                        cmd.Parameters.Add(":maxrenewalborrowing1", MAXRENEWALBORROWING.Text.Trim)
                                        cmd.Parameters.Add(":maxhold1", MAXHOLD.Text.Trim)
                                        cmd.Parameters.Add(":maxrepeatitemhold1", MAXREPEATITEMHOLD.Text.Trim)
                                        cmd.Parameters.Add(":defaultduedate1", getVariable(0))
                                        cmd.Parameters.Add(":maxdayblock1", MAXDAYBLOCK.Text.Trim)
                                        cmd.Parameters.Add(":renewdaybeforedue1", RENEWDAYBEFOREDUE.Text.Trim)
                                        cmd.Parameters.Add(":daybeforduedate1", DAYBEFORDUEDATE.Text.Trim)
                                        cmd.CommandText = strSQL
                                        cmd.ExecuteNonQuery()
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next

                ' Attempt to commit the transaction.
                oraTrans.Commit()

            Catch ex As Exception
                mergeCirpolicy = False
                oraTrans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                ' Runs after both commit and rollback, so the connection is closed either way.
                db.CloseConn(cn)
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "3") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sets the unit label beside the period to one of two fixed texts. They match the
    ''' cirperiodtype flag that mergeCirpolicy writes: 1 while this button is checked, 0 otherwise.
    ''' </summary>
    Private Sub rbtperiodhour_CheckedChanged(sender As Object, e As EventArgs) Handles rbtperiodhour.CheckedChanged
        If rbtperiodhour.Checked = True Then
            lblunitname.Text = "ชั่วโมง"
        Else
            lblunitname.Text = "วัน"
        End If
    End Sub
End Class
