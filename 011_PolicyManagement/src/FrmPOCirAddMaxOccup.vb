' This form edits the maximum-occupancy value in lib_ptpolicy for chosen combinations of location,
' patron type and item class. Refresh fills three checkbox grids from the database and, in edit
' mode, ticks the rows for the record passed to the constructor and shows its stored value. The
' grid handlers keep each "all" checkbox in step with its rows. btnSave checks the input, then
' UpdateMaxocc writes one MERGE per ticked combination inside a single transaction. Refresh must
' run before Save, because the grids are the only source of the ids that get written.
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports BelsaVik.Utility
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Transaction

Public Class FrmPOCirAddMaxOccup
    ''' <summary>
    ''' Shared by Load_Edit and UpdateMaxocc, and each of them assigns the whole statement before
    ''' use, so nothing carries over between them.
    ''' </summary>
    Dim strSQL As String = ""
    Const FormID As Integer = 166
    Private DbExecute As DbExecute
    ''' <summary>
    ''' Only OpenMode.Edit_Record changes behaviour, and it does so in Refresh, which then also
    ''' calls Load_Edit.
    ''' </summary>
    Dim _mode As OpenMode
    Dim _locationname As String = ""
    Dim _itemclassname As String = ""
    Dim _pttypename As String = ""
    ''' <summary>
    ''' Together with _getItemclassid and _getPttypeid, identifies the single policy row that
    ''' Load_Edit ticks and queries, compared as strings against the grids' id columns.
    ''' </summary>
    Dim _getLocationid As String
    Dim _getItemclassid As String = ""
    Dim _getPttypeid As String = ""
    Dim serverDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)


    ''' <summary>
    ''' Only stores the mode and the three ids; nothing is loaded here, so the grids stay empty
    ''' until Refresh runs.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional itemclassid As String = "", Optional locationid As String = "", Optional pttypeid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _mode = mode

        _getItemclassid = itemclassid
        _getLocationid = locationid
        _getPttypeid = pttypeid
    End Sub

    ''' <summary>
    ''' The order matters: Load_Edit looks up rows in all three grids, so the three Load_ calls must
    ''' fill them first, or nothing would be ticked.
    ''' </summary>
    Overrides Sub Refresh()
        Load_location()
        Load_patrontype()
        Load_Itemclass()
        If _mode = OpenMode.Edit_Record Then
            Load_Edit()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Sets column 0 of every location row to the checkbox's current state. MouseCaptureChanged
    ''' fires on a mouse interaction, not when CellContentClick sets Checked in code, so that sync
    ''' does not start a mass toggle.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked Then

                    For I As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(I).Cells(0).Value = True
                        ' Lets the grid repaint row by row while the wait cursor is shown.
                        Application.DoEvents()
                    Next
                Else
                    For I As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(I).Cells(0).Value = False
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
    ''' Same mass tick or untick as the location handler, applied to the patron-type grid.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllPttype.MouseCaptureChanged
        If dgvPatrontype.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllPttype.Checked Then

                    For I As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(I).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For I As Integer = 0 To dgvPatrontype.RowCount - 1
                        dgvPatrontype.Rows(I).Cells(0).Value = False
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
    ''' Same mass tick or untick as the location handler, applied to the item-class grid.
    ''' </summary>
    Private Sub ckbAllItem_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAllItem.MouseCaptureChanged
        If dgvItemclass.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllItem.Checked Then

                    For I As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(I).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For I As Integer = 0 To dgvItemclass.RowCount - 1
                        dgvItemclass.Rows(I).Cells(0).Value = False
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
    ''' Keeps ckbAllLocation consistent with the rows after a checkbox cell is clicked. Any
    ''' exception is swallowed and only the cursor is restored.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so that Cells(0).Value already holds the new state
            ' when it is read below.
            dgvLocation.EndEdit()
            If dgvLocation.Rows.Count > 0 Then
                Dim chkcount As Integer = 0
                ' While "all" is ticked, the first row that is Nothing or False clears it and
                ' stops the scan.
                If ckbAllLocation.Checked Then

                    For I As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(I).Cells(0).Value Is Nothing Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If CBool(dgvLocation.Rows(I).Cells(0).Value) = False Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAllLocation.Checked = False Then

                    ' Rows that are Nothing are skipped and uncounted, and one False row ends the
                    ' scan. Example: 3 rows all True gives chkcount 3 = 3, so "all" is ticked,
                    ' while True, Nothing, True gives 2 and leaves it clear.
                    For I As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(I).Cells(0).Value Is Nothing Then

                        ElseIf CBool(dgvLocation.Rows(I).Cells(0).Value) = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvLocation.Rows(I).Cells(0).Value) = True Then
                            chkcount += 1
                        End If
                    Next
                    ' Compares against Rows.Count, so any row never set keeps "all" unticked.
                    If chkcount = dgvLocation.Rows.Count Then
                        ckbAllLocation.Checked = True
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
    ''' Same sync logic as dgvLocation_CellContentClick, for the patron-type grid and ckbAllPttype.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvPatrontype.EndEdit()
            If dgvPatrontype.Rows.Count > 0 Then
                Dim chkcount As Integer = 0
                If ckbAllPttype.Checked Then

                    For I As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(I).Cells(0).Value Is Nothing Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If CBool(dgvPatrontype.Rows(I).Cells(0).Value) = False Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAllPttype.Checked = False Then

                    For I As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(I).Cells(0).Value Is Nothing Then

                        ElseIf CBool(dgvPatrontype.Rows(I).Cells(0).Value) = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvPatrontype.Rows(I).Cells(0).Value) = True Then
                            chkcount += 1
                        End If
                    Next
                    If chkcount = dgvPatrontype.Rows.Count Then
                        ckbAllPttype.Checked = True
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
    ''' Same sync logic as dgvLocation_CellContentClick, for the item-class grid and ckbAllItem.
    ''' </summary>
    Private Sub dgvItemclass_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemclass.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvItemclass.EndEdit()
            If dgvItemclass.Rows.Count > 0 Then
                Dim chkcount As Integer = 0
                If ckbAllItem.Checked Then

                    For I As Integer = 0 To dgvItemclass.RowCount - 1
                        If dgvItemclass.Rows(I).Cells(0).Value Is Nothing Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If CBool(dgvItemclass.Rows(I).Cells(0).Value) = False Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next
                ElseIf ckbAllItem.Checked = False Then

                    For I As Integer = 0 To dgvItemclass.RowCount - 1
                        If dgvItemclass.Rows(I).Cells(0).Value Is Nothing Then

                        ElseIf CBool(dgvItemclass.Rows(I).Cells(0).Value) = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvItemclass.Rows(I).Cells(0).Value) = True Then
                            chkcount += 1
                        End If
                    Next
                    If chkcount = dgvItemclass.Rows.Count Then
                        ckbAllItem.Checked = True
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
    ''' Toggles the current row's ColCheck1 only when isMouseOnRow reports the click landed on a
    ''' row.
    ''' </summary>
    Private Sub dgvLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 AndAlso isMouseOnRow(dgvLocation) Then
            ' The value is converted late-bound: the "False" string written by Load_location and
            ' Nothing both read as False, so the first toggle sets True.
            If dgvLocation.CurrentRow.Cells("ColCheck1").Value Then
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as dgvLocation_Click, using ColCheck2 in the patron-type grid.
    ''' </summary>
    Private Sub dgvPatrontype_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPatrontype.Click
        If dgvPatrontype.RowCount > 0 AndAlso isMouseOnRow(dgvPatrontype) Then
            If dgvPatrontype.CurrentRow.Cells("ColCheck2").Value Then
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as dgvLocation_Click, using ColCheck3 in the item-class grid.
    ''' </summary>
    Private Sub dgvItemclass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItemclass.Click
        If dgvItemclass.RowCount > 0 AndAlso isMouseOnRow(dgvItemclass) Then
            If dgvItemclass.CurrentRow.Cells("ColCheck3").Value Then
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = False
            Else
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = True
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Validates in a fixed order (value, confirmation, then at least one row in each grid) and
    ''' writes only after all of these pass. Each failure returns without touching the database.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Trim also catches a value made only of pasted spaces, which Textbox_Leave does not
        ' replace because it tests for exactly "".
        If MAXOCCUP.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblMAXOCCUP.Text)
            MAXOCCUP.Select()
            Exit Sub
        End If

        Try
            ' Answering No exits through the Else branch; the Finally block still restores the
            ' cursor.
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim countselect As Integer = 0
                Dim countselect1 As Integer = 0
                Dim countselect2 As Integer = 0
                ' Each cell is read as a Boolean, so the initial "False" strings count as
                ' unticked. countselect1 belongs to patron types and countselect2 to item classes,
                ' which is why the warnings below test them in that order.
                For Each dr As DataGridViewRow In dgvLocation.Rows
                    If dr.Cells(0).Value Then
                        countselect += 1
                    End If
                Next
                For Each dr As DataGridViewRow In dgvItemclass.Rows
                    If dr.Cells(0).Value Then
                        countselect2 += 1
                    End If
                Next
                For Each dr As DataGridViewRow In dgvPatrontype.Rows
                    If dr.Cells(0).Value Then
                        countselect1 += 1
                    End If
                Next
                ' The first grid found empty decides the warning shown: location first, then item
                ' class, then patron type.
                If countselect = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If countselect2 = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If countselect1 = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' On failure UpdateMaxocc has already shown its own message, so the form just stays
            ' open. On success, setting DialogResult closes a form shown with ShowDialog and
            ' returns OK to the caller.
            If UpdateMaxocc() = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MAXOCCUP.KeyPress
        Dim j As Integer = Asc(e.KeyChar)
        ' Only control keys (0–31, 127) and digits (48–57) are accepted.
        ' The text is saved as typed.
        Select Case j
            Case 0 To 31, 48 To 57, 127
                'ยอมรับค่า
            Case Else
                ' Handled = True drops the character. Ctrl+V is code 22, inside 0–31, so pasted
                ' text still gets through without being filtered.
                e.Handled = True
        End Select
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills an emptied box with "0" so that a cleared value saves as zero.
    ''' </summary>
    Private Sub Textbox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAXOCCUP.Leave

        Dim txt As TextBox = DirectCast(sender, TextBox)
        If txt.Text = "" Then
            txt.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Ticks the grid rows for the stored combination, then loads its current maxoccup. If no row
    ''' matches, the box keeps whatever it already holds.
    ''' </summary>
    Private Sub Load_Edit()
        Try
            ' Rows are compared by their id column as strings, so every row whose id equals the
            ' passed id gets ticked, and none are cleared.
            For Each dr As DataGridViewRow In dgvLocation.Rows
                If dr.Cells("Collocationid").Value.ToString = _getLocationid Then
                    dr.Cells("ColCheck1").Value = True
                End If
            Next

            For Each dr As DataGridViewRow In dgvPatrontype.Rows
                If dr.Cells("Colpttypeid").Value.ToString = _getPttypeid Then
                    dr.Cells("ColCheck2").Value = True
                End If
            Next
            For Each dr As DataGridViewRow In dgvItemclass.Rows
                If dr.Cells("Colitemclassid").Value.ToString = _getItemclassid Then
                    dr.Cells("ColCheck3").Value = True
                End If
            Next
            ' The inner joins return a row only if the location, patron type and item class all
            ' still exist in their lookup tables.
            strSQL = "select a.*"
            strSQL += " from lib_ptpolicy a, lib_location l, lib_pttype p, lib_itemclass i"
            strSQL += " where a.locationid = l.locationid"
            strSQL += " and a.pttypeid = p.pttypeid"
            strSQL += " and a.itemclassid = i.itemclassid"
            strSQL += " and a.pttypeid = :pttypeid"
            strSQL += " and a.locationid = :locationid"
            strSQL += " and a.itemclassid = :itemclassid"
            ' The three ids are bound as Varchar2 parameters, never concatenated into the SQL.
            Dim param() As SQLParam = {New SQLParam(":pttypeid", _getPttypeid, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":locationid", _getLocationid, OracleDbType.Varchar2, 100), _
                                       New SQLParam(":itemclassid", _getItemclassid, OracleDbType.Varchar2, 100)}
            Dim tbGroup As New DataTable
            Dim db As New DbExecute
            tbGroup = db.GetRows(strSQL, param)
            ' A missing or empty result leaves MAXOCCUP as it was.
            If tbGroup Is Nothing OrElse tbGroup.Rows.Count = 0 Then
                Exit Sub
            Else

                Dim tippvalue As String = ""
                ' If several rows come back, the last one's maxoccup is what stays in the box.
                For Each drow As DataRow In tbGroup.Rows
                    MAXOCCUP.Text = drow("maxoccup").ToString
                Next
            End If

        Catch ex As Exception
            ' Section 1 of the error code, shown with the exception text on a new line.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row per location, in the order sql_location returns them. Each row holds the
    ''' "False" check string, the initial, the Thai name and the id that UpdateMaxocc reads from
    ''' Collocationid.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim tb As New DataTable
            Dim db As New DbExecute
            tb = db.GetRows(sql_location)
            With tb
                For i As Integer = 0 To .Rows.Count - 1
                    ' Column 0 is the check cell that the counting and toggling code reads by
                    ' index.
                    dgvLocation.Rows.Add(CStr(False), .Rows(i)("locationinitial").ToString, .Rows(i)("locationnamethai").ToString, .Rows(i)("locationid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row per patron type (check, Thai name, id). Errors are reported as section 3.
    ''' </summary>
    Private Sub Load_patrontype()
        Try
            Dim tb As New DataTable
            Dim db As New DbExecute
            tb = db.GetRows(sql_pttype)
            With tb
                For i As Integer = 0 To .Rows.Count - 1
                    dgvPatrontype.Rows.Add(CStr(False), .Rows(i)("pttypenamethai").ToString, .Rows(i)("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row per item class (check, name, id). Errors are reported as section 4.
    ''' </summary>
    Private Sub Load_Itemclass()
        Try
            Dim tb As New DataTable
            Dim db As New DbExecute
            tb = db.GetRows(sql_itemclass)
            With tb
                For i As Integer = 0 To tb.Rows.Count - 1
                    dgvItemclass.Rows.Add(CStr(False), .Rows(i)("itemclassname").ToString, .Rows(i)("itemclassid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & Chr(13) & Chr(10) & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Upserts one lib_ptpolicy row for every ticked location × patron type × item class, all in
    ''' one transaction. Example: 2 locations, 3 patron types and 4 item classes give 24 MERGE
    ''' executions, either all committed or all rolled back. Returns False if the connection fails
    ''' or any statement fails.
    ''' </summary>
    Private Function UpdateMaxocc() As Boolean
        Dim result As Boolean = True
        Dim servertime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim locationid As String = ""
        Dim pttypeid As String = ""
        Dim itemclassid As String = ""
        ' Merging from the one-row dual table makes the ON clause test the target table directly.
        ' A match updates only maxoccup; a miss inserts the four key and value columns.
        strSQL = " merge into lib_ptpolicy using dual on "
        strSQL += "(pttypeid = :pttypeid And locationid = :locationid And itemclassid = :itemclassid)"
        strSQL += " when matched then"
        strSQL += " Update Set maxoccup = :MAXOCCUP"
        strSQL += " when Not matched then"
        strSQL += " insert(pttypeid, locationid, itemclassid, MAXOCCUP)"
        strSQL += " values( :pttypeid1, :locationid1, :itemclassid1, :maxoccup1) "

        Dim db As New DbExecute
        Dim conn As OracleConnection = Nothing
        ' If the connection cannot open, nothing is written and the error code ends in .5.3 with
        ' db.GetError.
        If db.OpenConn(conn) Then
            Dim cmd As OracleCommand
            cmd = db.Conn.CreateCommand()
            Dim trn As OracleTransaction
            ' Every ExecuteNonQuery below runs on this one command and transaction, so a failure
            ' part way through leaves no partial set.
            trn = db.Conn.BeginTransaction()
            cmd.Transaction = trn
            Try
                ' The three nested loops walk the ticked rows of each grid. The ids are read from
                ' the named id columns, while the tick state is read from column 0.
                For Each drow As DataGridViewRow In dgvLocation.Rows
                    If drow.Cells(0).Value Then
                        locationid = drow.Cells("Collocationid").Value.ToString
                        For Each drow1 As DataGridViewRow In dgvPatrontype.Rows
                            If drow1.Cells(0).Value Then
                                pttypeid = drow1.Cells("Colpttypeid").Value.ToString
                                For Each drow2 As DataGridViewRow In dgvItemclass.Rows
                                    If drow2.Cells(0).Value Then

                                        itemclassid = drow2.Cells("Colitemclassid").Value.ToString

                                        'Update Data to Database 
                                        cmd.CommandText = strSQL
                                        cmd.Parameters.Clear()
                                        ' The parameters are added in the same order as their
                                        ' placeholders appear in the MERGE text. ODP.NET binds by
                                        ' position unless BindByName is set, so this order must be
                                        ' kept.
                                        cmd.Parameters.Add(":pttypeid", pttypeid)
                                        cmd.Parameters.Add(":locationid", locationid)
                                        cmd.Parameters.Add(":itemclassid", itemclassid)
                                        cmd.Parameters.Add(":maxoccup", MAXOCCUP.Text.Trim)
                                        cmd.Parameters.Add(":pttypeid1", pttypeid)
                                        cmd.Parameters.Add(":locationid1", locationid)
                                        cmd.Parameters.Add(":itemclassid1", itemclassid)
                                        cmd.Parameters.Add(":maxoccup1", MAXOCCUP.Text.Trim)
                                        cmd.CommandText = strSQL
                                        ' The same trimmed text is written for every combination,
                                        ' since one value applies to the whole selection.
                                        cmd.ExecuteNonQuery()

                                    End If
                                Next
                            End If
                        Next
                    End If
                Next

                ' Commit is reached only after every combination has executed without an
                ' exception.
                trn.Commit()
            Catch ex As Exception
                result = False
                ' The rollback undoes every MERGE already run in this call. The Finally block then
                ' closes the connection whichever path was taken.
                trn.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & Chr(13) & Chr(10) & ex.Message, "", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn(conn)
            End Try
        Else
            ' Section 5 with suffix "3" marks a failure to open the connection, separate from
            ' suffix "1" for a failed write.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "3") & Chr(13) & Chr(10) & db.GetError, "", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If
        ' True only when the connection opened and the transaction committed.
        Return result
    End Function

End Class
