' Edits circulation policy settings for pairs of library location and patron type, writing one
' lib_ptdefinition row per ticked pair. The constructor sizes five numeric text boxes from the
' table's column metadata. Refresh then fills the location and patron-type checkbox grids; in edit
' mode it also ticks the pair passed to the constructor and loads that pair's stored values.
' Tick-all boxes and grid handlers keep each grid and its "all" box in step, and key and leave
' handlers restrict and normalise the numeric input. Save validates fields and selections, then
' mergePatronDef upserts every ticked location/type combination in one transaction.
Imports BelsaVik

Public Class FrmPOCirAddPatron
    Private strSQL As String = ""

    Const FormID As Integer = 164
    Private DbExecute As Database.DbExecute
    Private _mode As OpenMode

    Private _locationname As String = ""
    Private _pttypename As String = ""
    Private _getLocationid As String = ""
    Private _getPttypeid As String = ""
    ''' <summary>
    ''' Stores the open mode and the location and patron-type ids that Load_Edit later uses to tick
    ''' rows and fetch the stored record; both ids default to empty strings.
    ''' </summary>
    Sub New(mode As OpenMode ,Optional locationid As String = "", Optional pttypeid As String = "" )

        ' This call is required by the designer.
        InitializeComponent()
        _mode = mode
        _getLocationid = locationid
        _getPttypeid = pttypeid
        ' Add any initialization after the InitializeComponent() call.
        txtMAXFINEBLOCK.Select()


        ' Any failure while reading metadata is swallowed, so the text boxes simply keep their
        ' default MaxLength.
        Try
            ' Reads the column definitions of LIB_PTDEFINITION from Oracle's user_tab_columns
            ' view, so the input limits follow the schema rather than fixed numbers.
            strSQL = "select column_name, data_type ,DATA_PRECISION,data_scale,char_length  from user_tab_columns where table_name = 'LIB_PTDEFINITION'"
            Dim db As New Database.DbExecute

            Dim dt As DataTable = db.GetRows(strSQL)

            Dim dataLength As Integer = 32767
            For Each dr As DataRow In dt.Rows
                ' Reset for every column, so types other than NUMBER and VARCHAR2 keep 32767, the
                ' TextBox default. A NUMBER with precision 10 gets MaxLength 11, one character
                ' more than its digit count. A NUMBER with null precision keeps 32767.
                dataLength = 32767
                If dr("data_type").ToString = "NUMBER" Then
                    dataLength = If(IsDBNull(dr("DATA_PRECISION")), dataLength, CInt(dr("DATA_PRECISION")) + 1)
                ElseIf dr("data_type").ToString = "VARCHAR2" Then
                    dataLength = CInt(dr("char_length"))
                End If
                ' Only these five columns map to text boxes; every other column returned by the
                ' query is ignored.
                Select Case dr("column_name").ToString
                    Case "MAXFINEBLOCK"
                        txtMAXFINEBLOCK.MaxLength = dataLength

                    Case "MAXRFINEBLOCK"
                        txtMAXRFINEBLOCK.MaxLength = dataLength

                    Case "HOLDDAY"
                        txtHOLDDAY.MaxLength = dataLength

                    Case "REQUESTDAY"
                        txtREQUESTDAY.MaxLength = dataLength

                    Case "MAXBIBHOLD"
                        txtMAXBIBHOLD.MaxLength = dataLength
                    Case Else

                End Select

            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Load_Edit must run after both grids are filled, because it ticks rows it finds in them by
    ''' id.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_location()
        Load_patrontype()
        If _mode = OpenMode.Edit_Record Then
            Load_Edit()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the tick-all box in step after a checkbox cell is clicked. If the box is on and any
    ''' row is unticked or empty, the box is turned off. If the box is off, the method counts ticked
    ''' rows and turns the box on only when every row is ticked.
    ''' </summary>
    Private Sub dgvLocation_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLocation.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so the loops below read the new value, not the one
            ' before the click.
            Me.dgvLocation.EndEdit()
            If Me.dgvLocation.Rows.Count > 0 Then
                Dim i As Integer = 0
                If ckbAllLocation.Checked = True Then
                    For indexData = 0 To Me.dgvLocation.RowCount - 1 Step +1
                        If Me.dgvLocation.Rows(indexData).Cells(0).Value Is Nothing Then
                            Me.ckbAllLocation.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(Me.dgvLocation.Rows(indexData).Cells(0).Value) = False Then
                                Me.ckbAllLocation.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                ElseIf ckbAllLocation.Checked = False Then
                    ' An explicit False row ends the method at once, while an empty cell is
                    ' skipped without being counted. For example, with three rows all True, i
                    ' reaches 3 and equals the row count; with one empty cell, i stays at 2 and
                    ' the box stays off.
                    For indexData = 0 To Me.dgvLocation.RowCount - 1 Step +1
                        If Me.dgvLocation.Rows(indexData).Cells(0).Value Is Nothing Then
                            Continue For
                        Else
                            If CBool(Me.dgvLocation.Rows(indexData).Cells(0).Value) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If CBool(Me.dgvLocation.Rows(indexData).Cells(0).Value) = True Then
                                i += 1
                            End If
                        End If
                    Next
                    If i = dgvLocation.Rows.Count Then
                        Me.ckbAllLocation.Checked = True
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
    ''' Toggles the current row's checkbox when the grid is clicked and isMouseOnRow reports the
    ''' pointer over a row. This lets a click anywhere on the row change the tick, not only a click
    ''' on the box.
    ''' </summary>
    Private Sub dgvLocation_Click(sender As Object, e As EventArgs) Handles dgvLocation.Click
        If Me.dgvLocation.RowCount > 0 AndAlso isMouseOnRow(Me.dgvLocation) Then
            If CBool(Me.dgvLocation.CurrentRow.Cells("ColCheck1").Value) = True Then
                Me.dgvLocation.CurrentRow.Cells("ColCheck1").Value = False
            Else
                Me.dgvLocation.CurrentRow.Cells("ColCheck1").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on mouse capture rather than on CheckedChanged. Because of this, the code in the cell
    ''' handlers that sets Checked does not trigger this method and overwrite rows. It copies the
    ''' box state to every row.
    ''' </summary>
    Private Sub ckbAllLocation_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllLocation.MouseCaptureChanged
        If Me.dgvLocation.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.ckbAllLocation.Checked = True Then
                    For i = 0 To Me.dgvLocation.RowCount - 1 Step +1
                        Me.dgvLocation.Rows(i).Cells(0).Value = True
                        ' Pumps the message loop after each row so the grid repaints during long
                        ' lists.
                        Application.DoEvents()
                    Next
                Else
                    For i = 0 To Me.dgvLocation.RowCount - 1 Step +1
                        Me.dgvLocation.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If

                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items")
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the location grid handler, applied to the patron-type grid and its tick-all
    ''' box.
    ''' </summary>
    Private Sub dgvPatrontype_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatrontype.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.dgvPatrontype.EndEdit()
            If Me.dgvPatrontype.Rows.Count > 0 Then
                Dim i As Integer = 0
                If ckbAllPttype.Checked = True Then
                    For indexData = 0 To Me.dgvPatrontype.RowCount - 1 Step +1
                        If Me.dgvPatrontype.Rows(indexData).Cells(0).Value Is Nothing Then
                            Me.ckbAllPttype.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(Me.dgvPatrontype.Rows(indexData).Cells(0).Value) = False Then
                                Me.ckbAllPttype.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                ElseIf ckbAllPttype.Checked = False Then
                    For indexData = 0 To Me.dgvPatrontype.RowCount - 1 Step +1
                        If Me.dgvPatrontype.Rows(indexData).Cells(0).Value Is Nothing Then
                            Continue For
                        Else
                            If CBool(Me.dgvPatrontype.Rows(indexData).Cells(0).Value) = False Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If CBool(Me.dgvPatrontype.Rows(indexData).Cells(0).Value) = True Then
                                i += 1
                            End If
                        End If
                    Next
                    If i = dgvPatrontype.Rows.Count Then
                        Me.ckbAllPttype.Checked = True
                    End If
                End If
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvPatrontype_Click(sender As Object, e As EventArgs) Handles dgvPatrontype.Click
        If Me.dgvPatrontype.RowCount > 0 AndAlso isMouseOnRow(Me.dgvPatrontype) Then
            If CBool(Me.dgvPatrontype.CurrentRow.Cells("ColCheck2").Value) = True Then
                Me.dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = False
            Else
                Me.dgvPatrontype.CurrentRow.Cells("ColCheck2").Value = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the location tick-all handler, applied to the patron-type grid.
    ''' </summary>
    Private Sub ckbAllPttype_MouseCaptureChanged(sender As Object, e As EventArgs) Handles ckbAllPttype.MouseCaptureChanged
        If Me.dgvPatrontype.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.ckbAllPttype.Checked = True Then
                    For i = 0 To Me.dgvPatrontype.RowCount - 1 Step +1
                        Me.dgvPatrontype.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For i = 0 To Me.dgvPatrontype.RowCount - 1 Step +1
                        Me.dgvPatrontype.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If


                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items")
                Me.Cursor = Cursors.Default
            End Try
        Else
        End If
    End Sub

    ''' <summary>
    ''' Money fields accept digits, comma, period, Delete and control keys. Every other key is
    ''' suppressed by setting Handled. Repeated separators are not blocked here; the leave handler
    ''' checks the result with IsNumeric.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMAXFINEBLOCK.KeyPress, txtMAXRFINEBLOCK.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31 ' เป็น key ต่างๆ เช่น ปุ่ม delete, esc, ลูกศร, ปุ่ม -> ฯลฯ
            Case 44 'คอมม่า
            Case 46 ' จุดทศนิยม
            Case 48 To 57 ' เลข 0-9 เท่านั้น
            Case 127 'ปุ่ม Delete
            Case Else
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Count fields accept only digits, Backspace and Delete, so whole numbers are the only typed
    ''' input.
    ''' </summary>
    Private Sub txtNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtREQUESTDAY.KeyPress, txtMAXBIBHOLD.KeyPress, txtHOLDDAY.KeyPress
        Select Case Asc(e.KeyChar)
            Case 48 To 57 ' เลข 0-9 เท่านั้น
            Case 8 ' Backspace
            Case 127 'ปุ่ม Delete
            Case Else
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' An emptied count field becomes "0", so Save's empty-field check does not stop on it.
    ''' </summary>
    Private Sub Textbox_Leave(sender As Object, e As EventArgs) Handles txtREQUESTDAY.Leave, txtMAXBIBHOLD.Leave, txtHOLDDAY.Leave
        Dim txt As TextBox = DirectCast(sender, TextBox)
        If txt.Text.Trim = "" Then
            txt.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Normalises a money field on leave. For example, "1234.5" becomes "1,234.50" and blank
    ''' becomes "0.00".
    ''' </summary>
    Private Sub Textboxprice_Leave(sender As Object, e As EventArgs) Handles txtMAXFINEBLOCK.Leave, txtMAXRFINEBLOCK.Leave
        Dim txt As TextBox = DirectCast(sender, TextBox)
        If txt.Text.Trim = "" Then
            txt.Text = "0.00"
        Else
            If IsNumeric(txt.Text) Then
                txt.Text = CDbl(txt.Text).ToString("#,##0.00")
            Else
                ' Text that IsNumeric rejects, such as "1..2", is cleared, and Save then reports
                ' the field as missing.
                txt.Text = ""
            End If

        End If
    End Sub


    ''' <summary>
    ''' Closes with DialogResult Retry, which is distinct from the OK that is set only after a
    ''' successful save.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the five fields in order and stops at the first empty one, naming it by its label and
    ''' focusing it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtMAXFINEBLOCK.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblMAXFINEBLOCK.Text)
            txtMAXFINEBLOCK.Select()
            Exit Sub
        ElseIf txtMAXRFINEBLOCK.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblMAXRFINEBLOCK.Text)
            txtMAXRFINEBLOCK.Select()
            Exit Sub
        ElseIf txtHOLDDAY.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblHOLDDAY.Text)
            txtHOLDDAY.Select()
            Exit Sub
        ElseIf txtREQUESTDAY.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblREQUESTDAY.Text)
            txtREQUESTDAY.Select()
            Exit Sub
        ElseIf txtMAXBIBHOLD.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ" & lblMAXBIBHOLD.Text)
            txtMAXBIBHOLD.Select()
            Exit Sub
        End If

        Try
            ' After confirmation, at least one location and one patron type must be ticked;
            ' declining the prompt leaves the method without saving.
            If MessageBox.Show(getMessage("ยืนยันการบันทึกข้อมูลหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim checkRowLocationetChecked As Integer = 0
                Dim checkRowPttypeChecked As Integer = 0

                'LOCATION DGV
                For Each rowLocation As DataGridViewRow In dgvLocation.Rows
                    ' CBool turns the "False" string that the load methods place in each cell, and
                    ' a null value, into False, so only real ticks are counted.
                    If CBool(rowLocation.Cells(0).Value) = True Then
                        checkRowLocationetChecked += 1
                    End If

                Next
                'PTTYPE DGV
                For Each rowPttype As DataGridViewRow In dgvPatrontype.Rows
                    If CBool(rowPttype.Cells(0).Value) = True Then
                        checkRowPttypeChecked += 1
                    End If
                Next

                If checkRowLocationetChecked = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกสาขาห้องสมุด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If checkRowPttypeChecked = 0 Then
                    MessageBox.Show(getMessage("กรุณาเลือกประเภทสมาชิก"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' DialogResult is set to OK only when the merge commits. On a modal form this closes
            ' the dialog; on failure the form stays open with its input.
            If mergePatronDef() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try

    End Sub
    ''' <summary>
    ''' Appends one grid row per location, with an unticked cell, the location initial, the Thai
    ''' name and the id. The grid is not cleared first, so each call adds the list again.
    ''' </summary>
    Private Sub Load_location()
        Try


            Dim locationData As New DataTable

            Dim db As New Database.DbExecute
            locationData = db.GetRows(cirfunc.sql_location)

            With locationData
                For index As Integer = 0 To .Rows.Count - 1 Step +1

                    ' The checkbox cell is seeded with the string "False", which the CBool checks
                    ' elsewhere read as unticked.
                    dgvLocation.Rows.Add(CStr(False), _
                                          .Rows(index)("locationinitial").ToString, _
                                          .Rows(index)("locationnamethai").ToString, _
                                          .Rows(index)("locationid").ToString)
                Next
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks the grid rows whose id matches the constructor's ids, then loads that pair's stored
    ''' definition into the inputs.
    ''' </summary>
    Private Sub Load_Edit()
        Try
            For Each rowLocation As DataGridViewRow In Me.dgvLocation.Rows
                ' The match is a string comparison of the cell's id with the stored id, so every
                ' row with an equal id is ticked.
                If rowLocation.Cells("Collocationid").Value.ToString = _getLocationid Then
                    rowLocation.Cells("ColCheck1").Value = True

                End If
            Next
            For Each rowPttype As DataGridViewRow In Me.dgvPatrontype.Rows
                If rowPttype.Cells("Colpttypeid").Value.ToString = _getPttypeid Then
                    rowPttype.Cells("ColCheck2").Value = True

                End If
            Next


            Dim locationData As New DataTable
            strSQL = "select d.*,l.*,p.*"
            strSQL += " from lib_location l, lib_pttype p, lib_ptdefinition d"
            strSQL += " where d.locationid = l.locationid"
            strSQL += " and d.pttypeid = p.pttypeid"
            strSQL += " and d.locationid= :locationid"
            strSQL += " and d.pttypeid = :pttypeid"
            Dim db As New Database.DbExecute
            ' Both ids are passed as bound Varchar2 parameters of size 100 rather than being
            ' concatenated into the SQL.
            locationData = db.GetRows(strSQL, New Database.SQLParam(":locationid", _getLocationid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), _
                                      New Database.SQLParam(":pttypeid", _getPttypeid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            ' When no definition exists for the pair, the inputs keep their current values and
            ' only the grid ticks remain.
            If locationData Is Nothing OrElse locationData.Rows.Count = 0 Then
                Exit Sub
            End If

            With locationData

                txtHOLDDAY.Text = .Rows(0)("HOLDDAY").ToString
                txtMAXBIBHOLD.Text = .Rows(0)("MAXBIBHOLD").ToString
                ' A null amount makes CDbl throw, and the catch below reports it with the error
                ' code for this method.
                txtMAXFINEBLOCK.Text = CDbl(.Rows(0)("MAXFINEBLOCK")).ToString("#,##0.00")

                txtMAXRFINEBLOCK.Text = CDbl(.Rows(0)("MAXRFINEBLOCK")).ToString("#,##0.00")

                txtREQUESTDAY.Text = .Rows(0)("REQUESTDAY").ToString

                ' Only the stored value "1" selects Yes; any other value, including null, selects
                ' No.
                If .Rows(0)("FINESTATUS").ToString = "1" Then
                    rdbFineYes.Checked = True
                    rdbFineNo.Checked = False
                Else
                    rdbFineNo.Checked = True
                    rdbFineYes.Checked = False
                End If
                If .Rows(0)("GRACESTATUS").ToString = "1" Then
                    rdbGraceYes.Checked = True
                    rdbGraceNo.Checked = False
                Else
                    rdbGraceNo.Checked = True
                    rdbGraceYes.Checked = False
                End If
                If .Rows(0)("INSURESTATUS").ToString = "1" Then
                    rdbInsureYes.Checked = True
                    rdbInsureNo.Checked = False
                Else
                    rdbInsureNo.Checked = True
                    rdbInsureYes.Checked = False
                End If

            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one grid row per patron type, with an unticked cell, the Thai name and the id,
    ''' without clearing the grid first.
    ''' </summary>
    Private Sub Load_patrontype()
        Try
            Dim locationData As New DataTable

            Dim db As New Database.DbExecute
            locationData = db.GetRows(cirfunc.sql_pttype)
            With locationData
                For index As Integer = 0 To .Rows.Count - 1 Step +1

                    dgvPatrontype.Rows.Add(CStr(False), _
                                            .Rows(index)("pttypenamethai").ToString, _
                                            .Rows(index)("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Upserts one lib_ptdefinition row for each ticked location and patron-type pair, inside a
    ''' single transaction. It returns True on commit and False if the connection cannot open or any
    ''' statement fails.
    ''' </summary>
    Public Function mergePatronDef() As Boolean
        mergePatronDef = True


        Dim curDate As String() = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        Dim db As New Database.DbExecute
        With db
            Dim locationid As String = ""
            Dim pttypeid As String = ""
            ' When the connection cannot open, the method shows db.GetError with its own code and
            ' returns False without writing anything.
            If db.OpenConn = True Then
                Dim comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                ' One transaction covers every pair, so the save is all or nothing.
                Dim tran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = tran



                Try


                    locationid = ""
                    pttypeid = ""
                    ' ODP.NET binds parameters by position unless BindByName is set. The insert
                    ' branch therefore uses its own "1"-suffixed placeholders, and the parameters
                    ' below must be added in the exact order their placeholders appear in this
                    ' text.
                    strSQL = " merge into lib_ptdefinition using dual on "
                    strSQL += " (locationid = :locationid And pttypeid = :pttypeid) "
                    strSQL += " when matched then "
                    strSQL += " Update Set finestatus = :finestatus, gracestatus = :gracestatus, maxfineblock = :maxfineblock, "
                    strSQL += " holdday = :holdday, requestday = :requestday, maxbibhold =  :maxbibhold, "
                    strSQL += " maxrfineblock = :maxrfineblock, insurestatus = :insurestatus "

                    strSQL += " when Not matched then "
                    strSQL += " insert( locationid, pttypeid, finestatus, gracestatus, "
                    strSQL += " maxfineblock, holdday, requestday, maxbibhold, maxrfineblock, insurestatus) "
                    strSQL += " values( :locationid1, :pttypeid1, :finestatus1, :gracestatus1, "
                    strSQL += " :maxfineblock1, :holdday1, :requestday1, :maxbibhold1, :maxrfineblock1, :insurestatus1) "


                    ' Runs the merge once for every ticked location crossed with every ticked
                    ' patron type. For example, 2 locations and 3 types give 6 executions.
                    For Each rowLocation As DataGridViewRow In dgvLocation.Rows
                        If CBool(rowLocation.Cells(0).Value) = True Then
                            locationid = rowLocation.Cells("Collocationid").Value.ToString
                            For Each rowPttype As DataGridViewRow In dgvPatrontype.Rows
                                If CBool(rowPttype.Cells(0).Value) = True Then
                                    pttypeid = rowPttype.Cells("Colpttypeid").Value.ToString
                                    ' The same command is reused for each pair, so its previous
                                    ' parameters must be cleared first.
                                    comm.Parameters.Clear()

                                    comm.Parameters.Add(":locationid", locationid)
                                    comm.Parameters.Add(":pttypeid", pttypeid)
                                    comm.Parameters.Add(":finestatus", If(rdbFineYes.Checked, "1", "0"))
                                    comm.Parameters.Add(":gracestatus", If(rdbGraceYes.Checked, "1", "0"))
                                    ' Commas added by the money formatting are removed before the
                                    ' value is sent, so "1,234.50" is sent as "1234.50".
                                    comm.Parameters.Add(":maxfineblock", Replace(txtMAXFINEBLOCK.Text, ",", ""))
                                    comm.Parameters.Add(":holdday", Replace(txtHOLDDAY.Text, "", "0"))
                                    comm.Parameters.Add(":requestday", Replace(txtREQUESTDAY.Text, "", "0"))
                                    comm.Parameters.Add(":maxbibhold", Replace(txtMAXBIBHOLD.Text, "", "0"))
                                    comm.Parameters.Add(":maxrfineblock", Replace(txtMAXRFINEBLOCK.Text, ",", ""))
                                    comm.Parameters.Add(":insurestatus", If(rdbInsureYes.Checked, "1", "0"))

                                    comm.Parameters.Add(":locationid1", locationid)
                                    comm.Parameters.Add(":pttypeid1", pttypeid)
                                    comm.Parameters.Add(":finestatus1", If(rdbFineYes.Checked, "1", "0"))
                                    comm.Parameters.Add(":gracestatus1", If(rdbGraceYes.Checked, "1", "0"))
                                    comm.Parameters.Add(":maxfineblock1", Replace(txtMAXFINEBLOCK.Text, ",", ""))
                                    comm.Parameters.Add(":holdday1", Replace(txtHOLDDAY.Text, "", "0"))
                                    comm.Parameters.Add(":requestday1", Replace(txtREQUESTDAY.Text, "", "0"))
                                    comm.Parameters.Add(":maxbibhold1", Replace(txtMAXBIBHOLD.Text, "", "0"))
                                    comm.Parameters.Add(":maxrfineblock1", Replace(txtMAXRFINEBLOCK.Text, ",", ""))
                                    comm.Parameters.Add(":insurestatus1", If(rdbInsureYes.Checked, "1", "0"))

                                    comm.CommandText = strSQL
                                    comm.ExecuteNonQuery()

                                End If
                            Next
                        End If
                    Next


                    ' Commits only after every pair has been merged.
                    tran.Commit()

                Catch ex As Exception
                    mergePatronDef = False
                    ' Any failed statement rolls back all pairs written so far in this call, and
                    ' the method reports the error and returns False.
                    tran.Rollback()

                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") + Chr(13) + Chr(10) + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                Finally
                    ' Runs on success and also after the Exit Function in the catch, so the
                    ' connection is closed on both paths.
                    db.CloseConn()
                End Try
            Else
                ' Uses its own error code so a failed connection can be told apart from a failed
                ' merge.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "3") + Chr(13) + Chr(10) + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End With

    End Function

End Class
