' Dialog that sets one maximum count, typed into MAXOCCUP, for every chosen combination of library
' location, patron type and item-class group, and writes it to the database. Refresh fills three
' checkbox grids from the database and, in edit mode, pre-checks the rows matching the ids given
' to the constructor and shows the stored value. Header checkboxes and row clicks keep each grid's
' column 0 and its "all" box in step. On save, btnSave_Click checks the value and that each grid
' has a checked row. UpdateMaxocc then merges the value into the group table and into the policy
' row of each item class in the group, one transaction per combination.
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOCirAddMaxOccupGroup
    ''' <summary>
    ''' Holds the text of the most recent SQL statement; Load_Edit, Load_ItemclassGroup and
    ''' UpdateMaxocc all overwrite this one shared field.
    ''' </summary>
    Private strSQL As String = ""
    Const FormID As Integer = 165
    Dim DbExecute As BelsaVik.Database.DbExecute
    ''' <summary>
    ''' Only OpenMode.Edit_Record is tested, in Refresh, to decide whether Load_Edit runs.
    ''' </summary>
    Dim _mode As OpenMode
    Dim _locationname As String = ""
    Dim _itemclassname As String = ""
    Dim _pttypename As String = ""
    ''' <summary>
    ''' These three ids describe the record being edited; Load_Edit compares them as strings with
    ''' each grid's id column and binds them into its query.
    ''' </summary>
    Dim _getLocationid As String
    Dim _getGrpid As String = ""
    Dim _getPttypeid As String = ""
    Dim serverDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)

    ''' <summary>
    ''' The three ids are read only by Load_Edit, so callers opening the form in another mode can
    ''' leave them out.
    ''' </summary>
    Public Sub New(ByVal mode As OpenMode, Optional ByVal grpid As String = "", Optional ByVal locationid As String = "", Optional ByVal pttypeid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _mode = mode
        _getGrpid = grpid
        _getLocationid = locationid
        _getPttypeid = pttypeid
    End Sub

    ''' <summary>
    ''' Order matters: Load_Edit ticks rows by id, so the three grids must be filled first. Each
    ''' Load_ method appends with Rows.Add and never clears, so a second Refresh adds every row
    ''' again.
    ''' </summary>
    Public Overrides Sub Refresh()
        ' Call .Refresh() when enter form for first time
        Call Load_location()
        Call Load_patrontype()
        Call Load_ItemclassGroup()

        If _mode = OpenMode.Edit_Record Then
            Call Load_Edit()
        End If

    End Sub

    ''' <summary>
    ''' Copies the header box's Checked state, as read when its mouse capture changes, into column 0
    ''' of every location row; with no rows it does nothing.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(sender As Object, e As System.EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAllLocation.Checked = True Then
                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        dgvLocation.Rows(i).Cells(0).Value = True
                        ' DoEvents lets the grid repaint between rows, but it also lets other
                        ' queued input run while the loop is still going.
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
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same as the location handler, applied to the patron-type grid and ckbAllPttype.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(sender As Object, e As System.EventArgs) Handles ckbAllPttype.MouseCaptureChanged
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
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same as the location handler, applied to the item-class group grid and ckbAllItem.
    ''' </summary>
    Private Sub ckbAllItem_MouseCaptureChanged(sender As Object, e As System.EventArgs) Handles ckbAllItem.MouseCaptureChanged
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
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Keeps ckbAllLocation consistent after a checkbox cell is clicked. EndEdit commits the click
    ''' first, so column 0 already holds the new value when the rows are scanned.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvLocation.EndEdit()
            If dgvLocation.Rows.Count > 0 Then
                Dim cntrow As Integer = 0
                ' When the all box is on, the first row that is Nothing or False turns it off; if
                ' every row is True nothing changes.
                If ckbAllLocation.Checked = True Then

                    For i As Integer = 0 To dgvLocation.RowCount - 1
                        If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf Not CBool(dgvLocation.Rows(i).Cells(0).Value) Then
                            ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            Continue For
                        End If
                    Next

                ElseIf ckbAllLocation.Checked = False Then
                    ' When the all box is off, Nothing cells are skipped and any False cell ends
                    ' the scan. The box is turned on only if the count of True cells equals the
                    ' row count. Example: three rows all True give cntrow 3, equal to Rows.Count
                    ' 3, so the box is checked. Rows loaded as the text "False" are not Nothing,
                    ' so one unticked row stops the scan.
                    For i As Integer = 0 To dgvLocation.RowCount - 1

                        If dgvLocation.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvLocation.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvLocation.Rows(i).Cells(0).Value) Then
                            cntrow += 1
                        End If
                    Next
                    ' A skipped Nothing cell is not counted, so any such cell keeps cntrow below
                    ' the row count.
                    If cntrow = dgvLocation.Rows.Count Then
                        ckbAllLocation.Checked = True
                    End If

                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Errors are swallowed here; only the cursor is restored.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same check for the patron-type grid and ckbAllPttype.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvPatrontype.EndEdit()
            If dgvPatrontype.Rows.Count > 0 Then
                Dim cntrow As Integer = 0
                If ckbAllPttype.Checked = True Then

                    For i As Integer = 0 To dgvPatrontype.RowCount - 1
                        If dgvPatrontype.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf Not CBool(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            Continue For
                        End If
                    Next

                ElseIf ckbAllPttype.Checked = False Then
                    For i As Integer = 0 To dgvPatrontype.RowCount - 1

                        If dgvPatrontype.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvPatrontype.Rows(i).Cells(0).Value) Then
                            cntrow += 1
                        End If
                    Next
                    If cntrow = dgvPatrontype.Rows.Count Then
                        ckbAllPttype.Checked = True
                    End If

                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same check for the item-class group grid and ckbAllItem.
    ''' </summary>
    Private Sub dgvItemclass_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemclass.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvItemclass.EndEdit()
            If dgvItemclass.Rows.Count > 0 Then
                Dim cntrow As Integer = 0
                If ckbAllItem.Checked = True Then

                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        If dgvItemclass.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf Not CBool(dgvItemclass.Rows(i).Cells(0).Value) Then
                            ckbAllItem.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            Continue For
                        End If
                    Next

                ElseIf ckbAllItem.Checked = False Then
                    For i As Integer = 0 To dgvItemclass.RowCount - 1
                        If dgvItemclass.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvItemclass.Rows(i).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvItemclass.Rows(i).Cells(0).Value) Then
                            cntrow += 1
                        End If
                    Next
                    If cntrow = dgvItemclass.Rows.Count Then
                        ckbAllItem.Checked = True
                    End If
                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Flips the current row's check cell when the grid is clicked and isMouseOnRow accepts the
    ''' click. CBool reads the "False"/"True" text written by Load_location as well as Boolean
    ''' values.
    ''' </summary>
    Private Sub dgvLocation_Click(sender As Object, e As System.EventArgs) Handles dgvLocation.Click
        If dgvLocation.RowCount > 0 AndAlso isMouseOnRow(dgvLocation) Then
            If CBool(dgvLocation.CurrentRow.Cells("ColCheck1").Value) Then
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for the patron-type grid's ColCheck2 column.
    ''' </summary>
    Private Sub dgvPatrontype_Click(sender As Object, e As System.EventArgs) Handles dgvPatrontype.Click
        If dgvPatrontype.RowCount > 0 AndAlso isMouseOnRow(dgvPatrontype) Then
            If CBool(dgvPatrontype.CurrentRow.Cells("ColCheck2").Value) Then
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for the item-class group grid's ColCheck3 column.
    ''' </summary>
    Private Sub dgvItemclass_Click(sender As Object, e As System.EventArgs) Handles dgvItemclass.Click
        If dgvItemclass.RowCount > 0 AndAlso isMouseOnRow(dgvItemclass) Then
            If CBool(dgvItemclass.CurrentRow.Cells("ColCheck3").Value) Then
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = False
            Else
                dgvItemclass.CurrentRow.Cells("ColCheck3").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: empty value, then user confirmation, then at least one checked
    ''' row in the location, item-class group and patron-type grids, in that order. The first
    ''' failure shows its message and returns without writing anything.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If MAXOCCUP.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" + lblMAXOCCUP.Text)
            MAXOCCUP.Select()
            Exit Sub
        End If
        Try
            If MessageBox.Show(Me.getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Despite their names, these three hold counts of checked rows, not ids.
                Dim locationid As Integer = 0
                Dim pttypeid As Integer = 0
                Dim itemclassid As Integer = 0
                For Each dr As DataGridViewRow In dgvLocation.Rows
                    If CBool(dr.Cells(0).Value) Then
                        locationid += 1
                    End If
                Next
                For Each dr As DataGridViewRow In dgvItemclass.Rows
                    If CBool(dr.Cells(0).Value) Then
                        itemclassid += 1
                    End If
                Next
                For Each dr As DataGridViewRow In dgvPatrontype.Rows
                    If CBool(dr.Cells(0).Value) Then
                        pttypeid += 1
                    End If
                Next
                If locationid = 0 Then
                    MessageBox.Show(Me.getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf itemclassid = 0 Then
                    MessageBox.Show(Me.getMessage("กรุณาเลือกประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf pttypeid = 0 Then
                    MessageBox.Show(Me.getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' DialogResult is set to OK only when every combination saved, and on a form shown
            ' with ShowDialog this also closes it. After any failure the form stays open with the
            ' user's choices intact.
            If UpdateMaxocc() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally restores the cursor on every path inside the Try, including the early Exit
            ' Sub returns and exceptions from UpdateMaxocc.
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub
    ''' <summary>
    ''' This handler and txtAmount_KeyPress are both attached to MAXOCCUP.KeyPress, and neither ever
    ''' sets Handled back to False. A key therefore gets through only if both accept it: digits,
    ''' backspace (8) and 127. Example: a comma passes txtAmount_KeyPress, but this handler sets
    ''' Handled, so the comma is blocked.
    ''' </summary>
    Private Sub txtNumber_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MAXOCCUP.KeyPress
        Select Case Asc(e.KeyChar)
            Case 48 To 57
            Case 8 ' backspace
            Case 127 ' delete
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Accepts control codes 0 to 31, comma, point, digits and 127. txtNumber_KeyPress narrows this
    ''' set, because it rejects comma, point and every control code except 8.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MAXOCCUP.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 44 ' comma
            Case 46 ' point
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts "0" in an emptied box when focus leaves it. The empty check in btnSave_Click therefore
    ''' only catches a box that is empty and has not lost focus since it was cleared.
    ''' </summary>
    Private Sub Textbox_Leave(sender As Object, e As System.EventArgs) Handles MAXOCCUP.Leave
        Dim tb As System.Windows.Forms.TextBox
        ' The cast expects a TextBox; MAXOCCUP is the only control wired to this handler.
        tb = CType(sender, System.Windows.Forms.TextBox)
        If tb.Text = "" Then
            tb.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Pre-checks the rows whose id text equals the ids of the record being edited, then loads that
    ''' record's stored limit into MAXOCCUP. It must run after the three Load_ methods have filled
    ''' the grids.
    ''' </summary>
    Private Sub Load_Edit()
        Try
            For Each dr As DataGridViewRow In dgvLocation.Rows
                ' Value.ToString expects every row to have an id. A Nothing value throws, jumps to
                ' the catch and skips the rest of the method.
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
                If dr.Cells("Colitemclassid").Value.ToString = _getGrpid Then
                    dr.Cells("ColCheck3").Value = True
                End If
            Next

            ' Joins the occupancy row for the given location, patron type and group with their
            ' names and the group's joined item-class names. The group subquery is the one in
            ' Load_ItemclassGroup, so only groups listed there can match.
            strSQL = " select l.locationid, l.locationnamethai, p.pttypeid, p.pttypenamethai, "
            strSQL &= "  g.grpid, g.grpname, c.maxcirnum MAXOCCUP from lib_location l, lib_pttype p,  "
            strSQL &= "   ( select grpid as grpid ,listagg(itemclassname, ', ') within group (order by grpid) as grpname "
            strSQL &= "   from (select nvl(g.grpid,0) as grpid , c.itemclassname "
            strSQL &= "   from lib_itemclass c left join lib_itemclassgrp g on c.grpid = g.grpid "
            strSQL &= "   where c.itemclassid <> 0  and c.grpid <> 0 "
            strSQL &= "   order by g.grpid)x "
            strSQL &= "   group by grpid) g , lib_itemclassgrpoccup c "
            strSQL &= "   where c.locationid = l.locationid "
            strSQL &= "   and c.pttypeid = p.pttypeid "
            strSQL &= "   and c.grpid= g.grpid "
            strSQL &= "   and c.pttypeid= :pttypeid "
            strSQL &= "   and c.locationid= :locationid "
            strSQL &= "   and c.grpid= :grpid "
            ' The three ids are bound as parameters rather than concatenated into the SQL text.
            Dim args(2) As SQLParam
            args(0) = New SQLParam(":pttypeid", _getPttypeid, OracleDbType.Varchar2, 100)
            args(1) = New SQLParam(":locationid", _getLocationid, OracleDbType.Varchar2, 100)
            args(2) = New SQLParam(":grpid", _getGrpid, OracleDbType.Varchar2, 100)
            Dim dt As New DataTable
            Dim db As New DbExecute
            dt = db.GetRows(strSQL, args)
            ' With no stored row, MAXOCCUP keeps whatever it held.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
            Dim rowno As String = ""
            ' Each row overwrites the box, so with several rows the last one read wins.
            For Each dr As DataRow In dt.Rows
                MAXOCCUP.Text = dr("maxoccup").ToString
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & ex.Message,
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Appends one row per location: the text "False" for the check column, then locationinitial,
    ''' locationnamethai and locationid, in grid column order.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim dt As New DataTable
            Dim csql As New DbExecute
            ' The query text comes from cirfunc.sql_location, and the columns read below must
            ' exist in its result.
            dt = csql.GetRows(cirfunc.sql_location)
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    dgvLocation.Rows.Add(CStr(False), .Rows(i)("locationinitial").ToString, _
                                             .Rows(i)("locationnamethai").ToString, .Rows(i)("locationid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & ex.Message,
                          "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Appends patron types the same way: "False", then pttypenamethai and pttypeid.
    ''' </summary>
    Private Sub Load_patrontype()
        Try
            Dim dt As New DataTable
            Dim csql As New DbExecute
            dt = csql.GetRows(cirfunc.sql_pttype)
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    dgvPatrontype.Rows.Add(CStr(False), .Rows(i)("pttypenamethai").ToString, .Rows(i)("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & ex.Message,
                          "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Lists item-class groups as one row per grpid, with the names of its item classes joined by
    ''' ", ". Example: classes A and B with grpid 5 give one row, (5, "A, B"). Item class 0 and
    ''' classes with grpid 0 are left out.
    ''' </summary>
    Private Sub Load_ItemclassGroup()
        Try
            Dim dt As New DataTable
            strSQL = "select grpid as grpid ,LISTAGG(itemclassname, ', ') WITHIN GROUP (ORDER BY grpid) as grpname
            from (select nvl(g.grpid,0) as grpid , c.itemclassname
            from lib_itemclass c left join lib_itemclassgrp g on c.grpid = g.grpid
             where c.itemclassid <> 0  and c.grpid <> 0
            order by g.grpid)x
            GROUP BY grpid"
            Dim db As New DbExecute

            dt = db.GetRows(strSQL)
            With dt
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The group id lands in the Colitemclassid column, so any code reading
                    ' Colitemclassid from this grid gets a group id.
                    dgvItemclass.Rows.Add(CStr(False), .Rows(i)("grpname").ToString, .Rows(i)("grpid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & ex.Message,
                          "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Saves MAXOCCUP for every checked location × patron type × group triple over one connection,
    ''' committing each triple in its own transaction. Example: 2 locations, 3 patron types and 1
    ''' group of 4 item classes give 6 transactions, each with 1 group merge and 4 policy merges, 30
    ''' statements in all. Returns True only if the connection opened and every triple committed.
    ''' </summary>
    Private Function UpdateMaxocc() As Boolean
        Dim bRes As Boolean = True
        Dim dateList() As String
        dateList = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim locationId As String = ""
        Dim pttypeId As String = ""
        Dim itemclassId As String = ""
        Dim itemclassIdNew As String = ""
        ' MERGE against dual upserts one row: it updates maxcirnum if the key triple exists and
        ' inserts the triple otherwise.
        Dim strSqlUpd As String = " merge into lib_itemclassgrpoccup using dual on"
        strSqlUpd &= " (pttypeid = :pttypeid And locationid = :locationid And grpid = :grpid)"
        strSqlUpd &= " when matched then "
        strSqlUpd &= " Update Set maxcirnum = :maxcirnum"
        strSqlUpd &= " when Not matched then"
        strSqlUpd &= " insert(pttypeid, locationid, grpid, maxcirnum)"
        strSqlUpd &= " values( :pttypeid1, :locationid1, :grpid1, :maxcirnum1)"

        ' Finds the item classes of a group, so that each of their policy rows gets the same
        ' limit.
        Dim strSqlItemclass As String = " Select itemclassid from lib_itemclass where grpid = :grpid"

        ' Same upsert pattern for lib_ptpolicy, keyed by item class instead of group.
        Dim strSqlUpdItem As String = " merge into lib_ptpolicy using dual on "
        strSqlUpdItem &= "(pttypeid = :pttypeid And locationid = :locationid And itemclassid = :itemclassid)"
        strSqlUpdItem &= " when matched then"
        strSqlUpdItem &= " Update Set maxoccup = :MAXOCCUP"
        strSqlUpdItem &= " when Not matched then"
        strSqlUpdItem &= " insert(pttypeid, locationid, itemclassid, MAXOCCUP)"
        strSqlUpdItem &= " values( :pttypeid1, :locationid1, :itemclassid1, :maxoccup1) "

        Dim dbExec As New BelsaVik.Database.DbExecute
        With dbExec
            Dim conn As OracleConnection = Nothing
            ' If the connection fails to open, nothing is written and the error from GetError is
            ' shown.
            If .OpenConn(conn) Then
                Try
                    For Each drRes1 As DataGridViewRow In dgvLocation.Rows
                        If CBool(drRes1.Cells(0).Value) Then
                            locationId = drRes1.Cells("Collocationid").Value.ToString
                            For Each drRes2 As DataGridViewRow In dgvPatrontype.Rows
                                If CBool(drRes2.Cells(0).Value) Then
                                    pttypeId = drRes2.Cells("Colpttypeid").Value.ToString
                                    For Each drRes3 As DataGridViewRow In dgvItemclass.Rows
                                        If CBool(drRes3.Cells(0).Value) Then
                                            ' This is the group id read from the group grid, bound
                                            ' as :grpid below.
                                            itemclassId = drRes3.Cells("Colitemclassid").Value.ToString
                                            Dim cmd As OracleCommand = .Conn.CreateCommand
                                            ' Each triple gets a fresh command and transaction,
                                            ' and the Finally below disposes both, so none
                                            ' outlives its triple.
                                            Dim tran As OracleTransaction = .Conn.BeginTransaction

                                            cmd.Transaction = tran
                                            Try
                                                cmd.Parameters.Clear()
                                                ' Parameters are added in the order their
                                                ' placeholders appear, and the insert branch has its
                                                ' own "1"-suffixed copies. Each placeholder gets its
                                                ' own value whether binding is by name or by
                                                ' position.
                                                cmd.Parameters.Add(":pttypeid", pttypeId)
                                                cmd.Parameters.Add(":locationid", locationId)
                                                cmd.Parameters.Add(":grpid", itemclassId)
                                                ' The trimmed text is passed as it stands; the
                                                ' KeyPress handlers limit typed input to digits.
                                                cmd.Parameters.Add(":maxcirnum", MAXOCCUP.Text.Trim)
                                                cmd.Parameters.Add(":pttypeid1", pttypeId)
                                                cmd.Parameters.Add(":locationid1", locationId)
                                                cmd.Parameters.Add(":grpid1", itemclassId)
                                                cmd.Parameters.Add(":maxcirnum1", MAXOCCUP.Text.Trim)
                                                strSQL = strSqlUpd
                                                cmd.CommandText = strSqlUpd

                                                cmd.ExecuteNonQuery()

                                                ' The same command and transaction are reused for
                                                ' the lookup, so the select runs inside this
                                                ' triple's transaction.
                                                cmd.Parameters.Clear()
                                                cmd.Parameters.Add(":grpid", itemclassId)
                                                cmd.CommandText = strSqlItemclass
                                                strSQL = strSqlItemclass
                                                Dim dt As New DataTable
                                                ' The adapter uses cmd as its select command, which
                                                ' already carries the transaction and the :grpid
                                                ' parameter.
                                                Using adap As New OracleDataAdapter(cmd)
                                                    adap.Fill(dt)
                                                End Using
                                                ' A group with no item classes still gets its group
                                                ' row; only this policy loop is skipped.
                                                For Each dr As DataRow In dt.Rows
                                                    cmd.Parameters.Clear()
                                                    cmd.Parameters.Add(":pttypeid", pttypeId)
                                                    cmd.Parameters.Add(":locationid", locationId)
                                                    cmd.Parameters.Add(":itemclassid", dr("itemclassid").ToString)
                                                    cmd.Parameters.Add(":maxoccup", MAXOCCUP.Text.Trim)
                                                    cmd.Parameters.Add(":pttypeid1", pttypeId)
                                                    cmd.Parameters.Add(":locationid1", locationId)
                                                    cmd.Parameters.Add(":itemclassid1", dr("itemclassid").ToString)
                                                    cmd.Parameters.Add(":maxoccup1", MAXOCCUP.Text.Trim)

                                                    cmd.CommandText = strSqlUpdItem
                                                    strSQL = strSqlUpdItem

                                                    cmd.ExecuteNonQuery()
                                                Next
                                                ' Commits only after the group merge and all policy
                                                ' merges have succeeded.
                                                tran.Commit()
                                            Catch ex As Exception
                                                ' Only this combination is undone. The loop then
                                                ' goes on with the next one, and bRes is set to False
                                                ' here.
                                                tran.Rollback()
                                                bRes = False
                                                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            Finally
                                                tran.Dispose()
                                                cmd.Dispose()
                                            End Try
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                Catch ex As Exception
                    ' Reached by errors outside a triple's own Try, such as reading a cell or
                    ' starting a transaction. These end the whole loop and leave earlier triples
                    ' committed.
                    bRes = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally

                    ' Runs on every path once the connection has opened, including both catches.
                    .CloseConn(Nothing)
                End Try
            Else

                bRes = False
                ' This code ends in 3, which tells a failed open apart from the 1 used for errors
                ' inside the loop.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "3") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End With
        Return bRes
    End Function

End Class
