' Lets the user tick any mix of library locations, patron types and block codes in three checkbox
' grids, then writes one lib_checkblock row for every combination, all with the same override flag
' taken from the Yes/No radio buttons. Refresh fills the three grids from the database. In edit
' mode it then ticks the rows whose ids came through the constructor and sets the radio buttons
' from the passed flag. The "all" checkboxes and the grid click handlers keep each grid's ticks
' and its "all" box in step. On save, each grid must have at least one tick; mergeBlock then
' upserts every combination inside one Oracle transaction, and the form returns DialogResult OK
' only when that transaction commits.
Imports BelsaVik.Database
Public Class FrmPOCirAddBlock
    Inherits BelsaVik._inheritForm

    Const FormID As Integer = 114
    Dim DbExecute As BelsaVik.Database.DbExecute
    ''' <summary>
    ''' Load_blockcode and mergeBlock both overwrite strSQL right before they use it, so its value
    ''' only means something just after it is set.
    ''' </summary>
    Dim strSQL As String = ""
    Dim _mode As OpenMode
    Dim _locationname As String = ""
    Dim _blockcode As String = ""
    Dim _pttypename As String = ""
    ''' <summary>
    ''' These fields hold the ids and override flag of the record being edited, as passed to the
    ''' constructor. Load_Edit compares the ids as strings against each grid's id column to pre-tick
    ''' rows.
    ''' </summary>
    Dim _getLocationid As String
    Dim _getBlockid As String = ""
    Dim _getPttypeid As String = ""
    Dim _getOverrideflag As Integer = 0

    ''' <summary>
    ''' The constructor only stores its arguments, and the grids stay empty until Refresh runs. The
    ''' optional ids default to empty strings and the flag to 0, which in edit mode selects the No
    ''' radio button.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional blockid As String = "", Optional locationid As String = "", Optional pttypeid As String = "", Optional flag As Integer = 0)
        InitializeComponent()
        _mode = mode
        _getBlockid = blockid
        _getLocationid = locationid
        _getPttypeid = pttypeid
        _getOverrideflag = flag
    End Sub

    ''' <summary>
    ''' The three loads must run before Load_Edit, because Load_Edit can only tick rows that already
    ''' exist in the grids.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_patrontype()
        Load_blockcode()
        If _mode = OpenMode.Edit_Record Then
            Load_Edit()
        End If
    End Sub

    ''' <summary>
    ''' Copies the "all" box state into the check cell of every location row, and does nothing when
    ''' the grid is empty. DoEvents after each row lets the form repaint while a long list is
    ''' updated.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = True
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
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-rows update as the location handler to the patron type grid, driven by
    ''' ckbAllPttype.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllPttype.MouseCaptureChanged
        If dgvPatrontype.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllPttype.Checked Then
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
        Else

        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-rows update to the block code grid, driven by ckbAllBlockcode.
    ''' </summary>
    Private Sub ckbAllBlockcode_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllBlockcode.MouseCaptureChanged
        If dgvBlockcode.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllBlockcode.Checked Then
                    For i As Integer = 0 To dgvBlockcode.RowCount - 1
                        dgvBlockcode.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i As Integer = 0 To dgvBlockcode.RowCount - 1
                        dgvBlockcode.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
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
    ''' Brings the "all" box back in line after a click in the location grid. EndEdit commits the
    ''' pending checkbox edit first, so the cell values read below already include this click.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvLocation.EndEdit()
            If dgvLocation.Rows.Count > 0 Then
                Dim chk As Integer = 0
                ' While "all" is ticked, the first row whose cell is empty or False unticks it and
                ' the scan stops there.
                If ckbAllLocation.Checked Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvLocation.Rows(i).Cells(0).Value) = False Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf Not ckbAllLocation.Checked Then
                    ' While "all" is unticked, empty cells are skipped and any False row ends the
                    ' scan. The box is ticked only when the count of True rows equals the row
                    ' count, so a grid with any empty cell never reaches it. For example, rows
                    ' True, True, Nothing give chk 2 against 3 rows, and the box stays unticked.
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvLocation.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvLocation.Rows(i).Cells(0).Value) Then
                            chk += 1
                        End If
                    Next
                    If chk = dgvLocation.Rows.Count Then ckbAllLocation.Checked = True
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same rules as dgvLocation_CellContentClick, applied to the patron type grid and
    ''' ckbAllPttype.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvPatrontype.EndEdit()
            If dgvPatrontype.Rows.Count > 0 Then
                Dim chk As Integer = 0
                If ckbAllPttype.Checked Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvPatrontype.Rows(i).Cells(0).Value) = False Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf Not ckbAllPttype.Checked Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            chk += 1
                        End If
                    Next
                    If chk = dgvPatrontype.Rows.Count Then ckbAllPttype.Checked = True
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same rules as dgvLocation_CellContentClick, applied to the block code grid and
    ''' ckbAllBlockcode.
    ''' </summary>
    Private Sub dgvBlockcode_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBlockcode.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvBlockcode.EndEdit()
            If dgvBlockcode.Rows.Count > 0 Then
                Dim chk As Integer = 0
                If ckbAllBlockcode.Checked Then
                    For i As Integer = 0 To dgvBlockcode.RowCount - 1
                        If dgvBlockcode.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllBlockcode.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvBlockcode.Rows(i).Cells(0).Value) = False Then
                            ckbAllBlockcode.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf Not ckbAllBlockcode.Checked Then
                    For i As Integer = 0 To dgvBlockcode.RowCount - 1
                        If dgvBlockcode.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvBlockcode.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvBlockcode.Rows(i).Cells(0).Value) Then
                            chk += 1
                        End If
                    Next
                    If chk = dgvBlockcode.Rows.Count Then ckbAllBlockcode.Checked = True
                End If
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click on a location row flips that row's ColCheck1 cell. CBool reads both the "False"
    ''' string written by Load_location and an empty cell as False, so the first click on such a row
    ''' ticks it.
    ''' </summary>
    Private Sub dgvLocation_Click(sender As Object, e As EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 AndAlso isMouseOnRow(dgvLocation) Then
            If CBool(dgvLocation.CurrentRow.Cells("ColCheck1").Value) Then
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips ColCheck2 on the clicked patron type row, using the same rules as the location grid.
    ''' </summary>
    Private Sub dgvPatrontype_Click(sender As Object, e As EventArgs) Handles dgvPatrontype.Click
        If dgvPatrontype.RowCount > 0 AndAlso isMouseOnRow(dgvPatrontype) Then
            If CBool(dgvPatrontype.CurrentRow.Cells("ColCheck2").Value) Then
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips ColCheck3 on the clicked block code row, using the same rules as the location grid.
    ''' </summary>
    Private Sub dgvBlockcode_Click(sender As Object, e As EventArgs) Handles dgvBlockcode.Click
        If dgvBlockcode.RowCount > 0 AndAlso isMouseOnRow(dgvBlockcode) Then
            If CBool(dgvBlockcode.CurrentRow.Cells("ColCheck3").Value) Then
                dgvBlockcode.CurrentRow.Cells("ColCheck3").Value = False
            Else
                dgvBlockcode.CurrentRow.Cells("ColCheck3").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then requires at least one ticked row in each grid. Grids are
    ''' checked in the order location, patron type, block code, and the first empty one produces a
    ''' warning and stops the save.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim chkLoc As Integer
                Dim chkPttype As Integer
                Dim chkBlockcode As Integer
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                chkLoc = 0 : chkPttype = 0 : chkBlockcode = 0

                ' CBool accepts both the "False" strings set at load time and the Boolean values
                ' set by clicks, so both kinds of cell are counted correctly.
                For Each col As DataGridViewRow In dgvLocation.Rows
                    If CBool(col.Cells(0).Value) Then chkLoc += 1
                Next
                For Each col As DataGridViewRow In dgvPatrontype.Rows
                    If CBool(col.Cells(0).Value) Then chkPttype += 1
                Next
                For Each col As DataGridViewRow In dgvBlockcode.Rows
                    If CBool(col.Cells(0).Value) Then chkBlockcode += 1
                Next

                ' Exit Sub inside the Try still runs the Finally block, so the cursor returns to
                ' default on each early exit.
                If chkLoc = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If chkPttype = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If chkBlockcode = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกรายการบล็อก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Setting DialogResult to OK is how success reaches the caller. When mergeBlock
            ' returns False it has already shown its own message, and DialogResult is left
            ' unchanged.
            If mergeBlock() Then Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Flag 0 selects No and flag 1 selects Yes; any other value leaves both radio buttons
    ''' unticked. In each grid, every row whose id text equals the stored id is ticked, and all
    ''' other rows keep their loaded state. Any exception ends the method silently and skips the
    ''' remaining steps.
    ''' </summary>
    Private Sub Load_Edit()
        Try
            If _getOverrideflag = 0 Then rdbNo.Checked = True Else rdbNo.Checked = False

            If _getOverrideflag = 1 Then rdbYes.Checked = True Else rdbYes.Checked = False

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

            For Each row As DataGridViewRow In dgvBlockcode.Rows
                If row.Cells("Colblockid").Value.ToString = _getBlockid Then
                    row.Cells("ColCheck3").Value = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each database row becomes a grid row of check cell, initial, Thai name and id. The check
    ''' cell starts as the string "False" from CStr(False). Rows are appended to whatever the grid
    ''' already holds.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(cirfunc.sql_location)

            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    dgvLocation.Rows.Add(CStr(False), .Rows(i)("locationinitial").ToString, .Rows(i)("locationnamethai").ToString, .Rows(i)("locationid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each row becomes check cell, Thai name and pttypeid, and the check cell starts as "False". A
    ''' failure reports code 01.114.2.1.
    ''' </summary>
    Private Sub Load_patrontype()
        Try
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(cirfunc.sql_pttype)

            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    dgvPatrontype.Rows.Add(CStr(False), .Rows(i)("pttypenamethai").ToString, .Rows(i)("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Block codes are listed in blockdesth order, each as check cell, description and blockid. A
    ''' failure reports code 01.114.3.1.
    ''' </summary>
    Private Sub Load_blockcode()
        Try
            Dim dt As New DataTable
            strSQL = "select * from lib_blockcode order by blockdesth"
            Dim db As New DbExecute
            dt = db.GetRows(strSQL)

            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    dgvBlockcode.Rows.Add(CStr(False), .Rows(i)("blockdesth").ToString, .Rows(i)("blockid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the connection cannot be opened or any statement throws. In both failure
    ''' cases it shows its own message before returning False.
    ''' </summary>
    Function mergeBlock() As Boolean
        mergeBlock = True

        Dim dt() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New DbExecute
        With db
            Dim tmpcon As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(tmpcon) = True Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand
                ' Every merge runs on one command under one transaction, so a save writes either
                ' all of its combinations or none.
                Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    ' The MERGE against dual updates overrideflag when the
                    ' blockid/pttypeid/locationid triple already exists and inserts it otherwise.
                    ' Saving the same combination again therefore only rewrites its flag and never
                    ' adds a second row.
                    strSQL = " merge into lib_checkblock using dual on "
                    strSQL &= " (blockid = :blockid and pttypeid = :pttypeid And locationid = :locationid)"
                    strSQL &= " when matched then "
                    strSQL &= " Update Set overrideflag = :overrideflag "
                    strSQL &= " when Not matched then"
                    strSQL &= " insert(blockid, pttypeid, locationid, overrideflag)"
                    strSQL &= " values( :blockid1, :pttypeid1, :locationid1, :overrideflag1)"

                    Dim strLoc As String = ""
                    Dim strPttype As String = ""
                    Dim strBlock As String = ""
                    Dim intIns As Integer = 0

                    ' The nested loops over ticked rows run one merge per combination. For
                    ' example, 2 locations, 3 patron types and 4 block codes give 2 × 3 × 4 = 24
                    ' executions.
                    For Each row As DataGridViewRow In dgvLocation.Rows
                        If CBool(row.Cells(0).Value) Then
                            strLoc = row.Cells("Collocationid").Value.ToString
                            For Each rowPttype As DataGridViewRow In dgvPatrontype.Rows
                                If CBool(rowPttype.Cells(0).Value) Then
                                    strPttype = rowPttype.Cells("Colpttypeid").Value.ToString
                                    For Each rowBlock As DataGridViewRow In dgvBlockcode.Rows
                                        If CBool(rowBlock.Cells(0).Value) Then
                                            strBlock = rowBlock.Cells("Colblockid").Value.ToString
                                            ' Parameters are cleared and re-added for each
                                            ' execution. Each value is bound twice, once for the
                                            ' ON clause and once for VALUES, and they are added in
                                            ' the same order the placeholders appear, so
                                            ' positional binding (ODP.NET's default) still matches
                                            ' them up.
                                            cmd.Parameters.Clear()
                                            cmd.Parameters.Add(":blockid", strBlock)
                                            cmd.Parameters.Add(":pttypeid", strPttype)
                                            cmd.Parameters.Add(":locationid", strLoc)
                                            ' The flag is stored as "1" when Yes is ticked and "0"
                                            ' otherwise, and it is the same for every combination
                                            ' in one save.
                                            cmd.Parameters.Add(":overrideflag", If(rdbYes.Checked, "1", "0"))
                                            cmd.Parameters.Add(":blockid1", strBlock)
                                            cmd.Parameters.Add(":pttypeid1", strPttype)
                                            cmd.Parameters.Add(":locationid1", strLoc)
                                            cmd.Parameters.Add(":overrideflag1", If(rdbYes.Checked, "1", "0"))
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next

                    ' Commit runs only after every combination has executed without an exception.
                    trans.Commit()

                Catch ex As Exception
                    mergeBlock = False
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    ' The connection is closed whether the transaction committed or rolled back.
                    .CloseConn(tmpcon)
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "3") & vbCrLf & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mergeBlock = False
                Exit Function
            End If
        End With
    End Function

End Class
