' Lets the user pick one or more library locations, one or more item classes and a single fine
' type, then writes the fine type for every chosen location/item class pair. Refresh fills both
' check grids from the database and, in edit mode, pre-ticks the record passed to the constructor.
' The grid click handlers and the two "all" check boxes keep each grid and its check box in step.
' Saving validates the selection, then mergeFinetype upserts every pair inside one Oracle
' transaction and sets DialogResult to OK only when that succeeds.
Option Strict On
Public Class FrmPOCirAddItemclassFineType

    ''' <summary>
    ''' Holds the MERGE text built in mergeFinetype; it is rebuilt on every call, so nothing carries
    ''' over between saves.
    ''' </summary>
    Dim strSQL As String = ""

    Private Const FormID As Integer = 167

    Private DbExecute As BelsaVik.Database.DbExecute
    ''' <summary>
    ''' Only Edit_Record makes Refresh pre-tick rows and the fine type radio button.
    ''' </summary>
    Private _mode As OpenMode
    Private _locationname As String = ""
    Private _itemclassname As String = ""
    ''' <summary>
    ''' The edit-mode key. It is compared as text against the Collocationid and Colitemclassid cell
    ''' values, so it must use the same string form the queries return.
    ''' </summary>
    Private _getLocationid As String = ""
    Private _getItemclassid As String = ""
    Private _getFinetype As Integer = 0

    ''' <summary>
    ''' Only stores the arguments. The grids stay empty until Refresh runs, because the loading
    ''' happens there rather than here.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional ByVal locationid As String = "", Optional ByVal itemclassid As String = "", Optional ByVal finetype As Integer = 0)

        InitializeComponent()

        _mode = mode
        _getLocationid = locationid
        _getItemclassid = itemclassid
        _getFinetype = finetype
    End Sub

    ''' <summary>
    ''' Both grids must be filled before Load_Edit runs, because Load_Edit ticks rows by searching
    ''' the grids that were just loaded.
    ''' </summary>
    Public Overrides Sub Refresh()

        Load_location()
        Load_Itemclass()

        If _mode = OpenMode.Edit_Record Then

            Load_Edit()

        End If

    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        ' Retry marks a close without saving. OK is set only after a successful merge in
        ' btnSave_Click.
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps ckbAllLocation consistent with the grid after a check cell is clicked: it clears the
    ''' box when any row is unticked and sets it when every row is ticked.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Cursor = Cursors.WaitCursor
            ' EndEdit commits the pending checkbox edit, so Cells(0).Value already reflects the
            ' click when the rows are scanned below.
            Me.dgvLocation.EndEdit()
            Dim getCount As Integer = 0

            If dgvLocation.Rows.Count > 0 Then

                If ckbAllLocation.Checked = True Then

                    For i As Integer = 0 To (dgvLocation.RowCount - 1)

                        ' An empty cell counts as unticked, so a single empty or false row is
                        ' enough to clear the "all" box.
                        If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllLocation.Checked = False
                            Cursor = Cursors.Default
                            Return
                        End If

                        If CBool(dgvLocation.Rows(i).Cells(0).Value) = False Then
                            ckbAllLocation.Checked = False
                            Cursor = Cursors.Default
                            Return
                        End If

                    Next
                Else

                    If ckbAllLocation.Checked = False Then

                        For i As Integer = 0 To (dgvLocation.RowCount - 1)

                            ' Empty cells are skipped but not counted. For example, with three
                            ' rows, two ticked and one empty, getCount ends at 2, which is not 3,
                            ' so the box stays clear.
                            If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            End If

                            ' One unticked row is enough to know that not all rows are ticked, so
                            ' the scan stops early.
                            If CBool(dgvLocation.Rows(i).Cells(0).Value) = False Then
                                Cursor = Cursors.Default
                                Return
                            End If

                            If CBool(dgvLocation.Rows(i).Cells(0).Value) = True Then
                                getCount = getCount + 1
                                Continue For
                            End If

                        Next

                        ' With three rows all ticked, getCount reaches 3 and equals Rows.Count, so
                        ' the "all" box is set.
                        If getCount = dgvLocation.Rows.Count Then

                            ckbAllLocation.Checked = True

                        End If

                    End If
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvLocation_Click(sender As Object, e As System.EventArgs) Handles dgvLocation.Click
        ' Lets a click anywhere on a row toggle its check, not only a click on the check cell. The
        ' toggle happens only when isMouseOnRow reports true.
        If dgvLocation.RowCount > 0 AndAlso isMouseOnRow(dgvLocation) Then

            ' CBool of the "False" text that the load methods store is False, so an untouched row
            ' becomes True on its first click.
            If CBool(dgvLocation.CurrentRow.Cells("ColCheck1").Value) Then

                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else

                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the box state to every row. The handler is tied to mouse capture, so the
    ''' CellContentClick handlers can set Checked in code without overwriting the grid here.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(sender As Object, e As System.EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked = True Then

                    For i As Integer = 0 To (dgvLocation.RowCount - 1)

                        dgvLocation.Rows(i).Cells(0).Value = True
                        ' DoEvents runs once per row so the form keeps repainting during long
                        ' lists. It also lets other queued events run partway through the loop.
                        Application.DoEvents()
                    Next
                Else

                    For i As Integer = 0 To (dgvLocation.RowCount - 1)

                        dgvLocation.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same synchronisation as dgvLocation_CellContentClick, applied to the item class grid and
    ''' ckbAllItem.
    ''' </summary>
    Private Sub dgvItemclass_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemclass.CellContentClick
        Try
            Cursor = Cursors.WaitCursor
            Me.dgvItemclass.EndEdit()
            Dim getCount As Integer = 0

            If dgvItemclass.Rows.Count > 0 Then

                If ckbAllItem.Checked = True Then

                    For i As Integer = 0 To (dgvItemclass.RowCount - 1)

                        ' An empty or false row clears ckbAllItem, in the same way as the location
                        ' grid.
                        If dgvItemclass.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllItem.Checked = False
                            Cursor = Cursors.Default
                            Return
                        End If

                        If CBool(dgvItemclass.Rows(i).Cells(0).Value) = False Then
                            ckbAllItem.Checked = False
                            Cursor = Cursors.Default
                            Return
                        End If

                    Next
                Else

                    If ckbAllItem.Checked = False Then

                        For i As Integer = 0 To (dgvItemclass.RowCount - 1)

                            If dgvItemclass.Rows(i).Cells(0).Value Is Nothing Then
                                Continue For
                            End If

                            If CBool(dgvItemclass.Rows(i).Cells(0).Value) = False Then
                                Cursor = Cursors.Default
                                Return
                            End If

                            If CBool(dgvItemclass.Rows(i).Cells(0).Value) = True Then
                                getCount = getCount + 1
                                Continue For
                            End If

                        Next

                        ' For example, with four item classes all ticked, getCount is 4, which
                        ' equals Rows.Count, so ckbAllItem is set.
                        If getCount = dgvItemclass.Rows.Count Then

                            ckbAllItem.Checked = True

                        End If

                    End If
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvItemclass_Click(sender As Object, e As System.EventArgs) Handles dgvItemclass.Click
        ' Toggles ColCheck3 on the current row under the same isMouseOnRow condition as the
        ' location grid.
        If dgvItemclass.RowCount > 0 AndAlso isMouseOnRow(dgvItemclass) Then

            If CBool(dgvItemclass.CurrentRow.Cells("ColCheck3").Value) Then

                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = False
            Else

                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks or clears every item class row to match ckbAllItem, yielding to the message loop after
    ''' each row.
    ''' </summary>
    Private Sub ckbAllItem_MouseCaptureChanged(sender As Object, e As System.EventArgs) Handles ckbAllItem.MouseCaptureChanged
        If dgvItemclass.RowCount > 0 Then
            Try
                Cursor = Cursors.WaitCursor
                If ckbAllItem.Checked = True Then

                    For i As Integer = 0 To (dgvItemclass.RowCount - 1)

                        dgvItemclass.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else

                    For i As Integer = 0 To (dgvItemclass.RowCount - 1)

                        dgvItemclass.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        Try
            ' Nothing is validated or written unless the user answers Yes to the confirmation
            ' prompt.
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'check have list or not
                Dim getCountLoc As Integer = 0

                Dim getCountItemclass As Integer = 0
                For Each row As System.Windows.Forms.DataGridViewRow In dgvLocation.Rows
                    ' CBool of Nothing is False, and CBool of the loaded text "False" is also
                    ' False, so only rows the user actually ticked are counted.
                    If CBool(row.Cells(0).Value) Then
                        getCountLoc = getCountLoc + 1
                    End If
                Next

                For Each row As System.Windows.Forms.DataGridViewRow In dgvItemclass.Rows
                    If CBool(row.Cells(0).Value) Then
                        getCountItemclass = getCountItemclass + 1
                    End If
                Next

                ' Locations are checked before item classes, so when both are empty only the
                ' location warning appears.
                If getCountLoc = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If getCountItemclass = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else

                ' Answering No leaves the form open with its selections untouched.
                Exit Sub
            End If

            Dim getLocationname As String = ""
            Dim getItemclassname As String = ""

            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' mergeFinetype shows its own error message and returns False on failure. In that case
            ' DialogResult is not set and the form stays open so the user can retry.
            If mergeFinetype() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Resets both the global cursor and the form cursor, whichever path left the method.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills dgvLocation from sql_location. Each row's first cell is the text "False", so every
    ''' location starts unticked.
    ''' </summary>
    Private Sub Load_location()
        Try

            Dim tb As New DataTable
            Dim dbLoad As New BelsaVik.Database.DbExecute
            tb = dbLoad.GetRows(sql_location())
            With tb
                For i As Integer = 0 To (.Rows.Count - 1)
                    ' Values are given in column order: the check cell, locationinitial,
                    ' locationnamethai, then locationid. The id is the cell later read through
                    ' Collocationid.
                    Me.dgvLocation.Rows.Add(CStr(False), .Rows(i)("locationinitial").ToString, .Rows(i)("locationnamethai").ToString, .Rows(i)("locationid").ToString)
                Next

            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Load_Itemclass()
        Try

            Dim tb As New DataTable
            Dim dbLoad As New BelsaVik.Database.DbExecute
            tb = dbLoad.GetRows(sql_itemclass())
            With tb
                For i As Integer = 0 To tb.Rows.Count - 1 Step 1
                    ' Values are given in column order: the check cell, itemclassname, then
                    ' itemclassid. The id is read back through Colitemclassid.
                    Me.dgvItemclass.Rows.Add(CStr(False), .Rows(i)("itemclassname").ToString, .Rows(i)("itemclassid").ToString)
                Next

            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Load_Edit()
        Try

            ' Only the values 0, 1 and 2 select a radio button. Any other value leaves the
            ' designer's default selection in place.
            If _getFinetype = 0 Then rdb0.Checked = True
            If _getFinetype = 1 Then rdb1.Checked = True
            If _getFinetype = 2 Then rdb2.Checked = True

            For Each itemrow As System.Windows.Forms.DataGridViewRow In Me.dgvLocation.Rows
                ' Every row whose id text equals the stored id is ticked. Rows are only ticked
                ' here, never cleared.
                If CStr(itemrow.Cells("Collocationid").Value.ToString) = _getLocationid Then
                    itemrow.Cells("ColCheck1").Value = True
                End If
            Next

            For Each itemrow2 As System.Windows.Forms.DataGridViewRow In Me.dgvItemclass.Rows
                If CStr(itemrow2.Cells("Colitemclassid").Value.ToString) = _getItemclassid Then
                    itemrow2.Cells("ColCheck3").Value = True
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True unless the connection cannot be opened or a statement fails. In both failure
    ''' cases the user has already seen a message by the time False comes back.
    ''' </summary>
    Public Function mergeFinetype() As Boolean

        mergeFinetype = True

        Dim dtLog As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        Dim db As New BelsaVik.Database.DbExecute

        With db

            Dim conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            ' The command and transaction are created on the helper's Conn property after OpenConn
            ' succeeds, not on the local conn variable.
            If .OpenConn(conn) Then
                Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = .Conn.CreateCommand()
                ' Every upsert runs on this one transaction, so a save either stores all chosen
                ' pairs or, after the rollback, none of them.
                Dim objTrans As Oracle.ManagedDataAccess.Client.OracleTransaction = .Conn.BeginTransaction()
                cmd.Transaction = objTrans

                Try
                    Dim getlocationid As String = ""
                    Dim getitemclassid As String = ""
                    Dim getFinetype As String = "0"

                    ' The radio buttons are tested in order, so the last checked one wins. If none
                    ' is checked, the fine type stays "0".
                    If rdb0.Checked = True Then getFinetype = "0"
                    If rdb1.Checked = True Then getFinetype = "1"
                    If rdb2.Checked = True Then getFinetype = "2"

                    ' MERGE against dual is a single-statement upsert: a pair that already exists
                    ' gets its finetype updated, and a new pair is inserted.
                    strSQL = " merge into lib_itemclassfinetype using dual on "
                    strSQL &= " (locationid = :locationid and itemclassid = :itemclassid)"
                    strSQL &= " when matched then "
                    strSQL &= " Update Set finetype = :finetype "
                    strSQL &= " when Not matched then "
                    strSQL &= " insert( locationid, itemclassid, finetype)"
                    ' The insert branch uses separately named placeholders, and each one gets its
                    ' own parameter below.
                    strSQL &= " values( :locationid1, :itemclassid1, :finetype1)"

                    ' Every ticked location is combined with every ticked item class. For example,
                    ' 2 locations and 3 item classes give 6 executions.
                    For Each itemrow As System.Windows.Forms.DataGridViewRow In Me.dgvLocation.Rows
                        If CBool(itemrow.Cells(0).Value) Then
                            getlocationid = CStr(itemrow.Cells("Collocationid").Value.ToString)
                            For Each itemrow2 As System.Windows.Forms.DataGridViewRow In Me.dgvItemclass.Rows
                                If CBool(itemrow2.Cells(0).Value) Then
                                    getitemclassid = CStr(itemrow2.Cells("Colitemclassid").Value.ToString)
                                    ' The same command object is reused for every pair, so the
                                    ' previous pair's parameters must be cleared first.
                                    cmd.Parameters.Clear()
                                    ' ODP.NET binds parameters by position by default, so the six
                                    ' Add calls must follow the placeholder order in strSQL.
                                    cmd.Parameters.Add(":locationid", getlocationid)
                                    cmd.Parameters.Add(":itemclassid", getitemclassid)
                                    cmd.Parameters.Add(":finetype", getFinetype)
                                    cmd.Parameters.Add(":locationid1", getlocationid)
                                    cmd.Parameters.Add(":itemclassid1", getitemclassid)
                                    cmd.Parameters.Add(":finetype1", getFinetype)

                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                End If
                            Next

                        End If

                    Next

                    ' Commit runs only after every pair has been written.
                    objTrans.Commit()

                Catch ex As Exception
                    mergeFinetype = False
                    objTrans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    ' The connection is closed after both commit and rollback.
                    .CloseConn(Nothing)
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "3") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mergeFinetype = False
            End If

        End With

    End Function

End Class
