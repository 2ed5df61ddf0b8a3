' Edits the deposit settings stored in the lib_parameter and lib_itemclass tables, and lists where
' deposits are waived, by location and member type from lib_ptdefinition. The constructor reads
' the stored settings into the radio buttons, rate box and grids. The save button and the deposit
' radio button write them back through Database.DbExecute. The rate can be one percentage
' (INSURETYPE "1") or a value per item class shown in dgvInsure. The waiver grid is filtered in
' memory by the three combo boxes and reloaded after an edit dialog returns OK.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOCirDeposit
    ''' <summary>
    ''' Shared by every query method, and each one overwrites it before use, so it holds only the
    ''' statement last run.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Item-class rows with their insurevalue, filled by Load_Type0ItemClassRate. It stays Nothing
    ''' while only the percentage mode has been loaded, which is why btnAdd_Click checks it first.
    ''' </summary>
    Dim dtItemclassInsureVal As DataTable
    Private Const FormID As Integer = 104
    Sub New()
        InitializeComponent()
        ' InitializeComponent must run first because every loader writes to controls it creates.
        ' The combos are filled before the waiver grid so the filter values exist when rows
        ' arrive.
        Load_InsureRate()
        Load_InsureData()
        Load_ExceptInsureCombo()
        Load_ExceptInsure()

    End Sub

    ''' <summary>
    ''' Reads one lib_parameter value. The key column is upper-cased before comparing, so callers
    ''' pass keys in upper case, as "INSURETYPE". On a database error it shows the error and returns
    ''' an empty string, which callers then treat like an unset value.
    ''' </summary>
    Function GetParameter(ByVal keyname As String) As String
        Dim Opt As String = "0"
        strSQL = "select value from lib_parameter where upper(key) = :keyname "
        Dim prams() As Database.SQLParam = _
                   {New Database.SQLParam(":keyname", keyname, OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        Dim val As String = db.GetResult(strSQL, prams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        Else
            Return val
        End If
    End Function
    ''' <summary>
    ''' Any value of INSURETYPE other than "1", including the empty string from a failed read,
    ''' selects the per-item-class mode. That mode zeroes the percentage box and fills the grid.
    ''' </summary>
    Sub Load_InsureRate()
        Dim Opt As String = "0"
        dgvInsure.Rows.Clear()
        Dim inType As String = GetParameter("INSURETYPE")
        If inType = "1" Then
            rbtType1.Checked = True
            rbtType0.Checked = False
            txtrate.Text = GetParameter("INSUREPERCENT")
            ' A missing INSUREPERCENT row or a failed read gives an empty string, shown as 0
            ' instead.
            If txtrate.Text = "" Then
                txtrate.Text = "0"
            End If
        Else
            rbtType1.Checked = False
            rbtType0.Checked = True
            txtrate.Text = "0"
            Load_Type0ItemClassRate()
        End If
    End Sub

    ''' <summary>
    ''' PAYFINETYPE "1" selects deposit and anything else selects cash. Setting Checked here can
    ''' raise rbtDeposit_CheckedChanged, which writes the value back.
    ''' </summary>
    Sub Load_InsureData()
        Dim Opt As String = "0"
        Dim finetype As String = GetParameter("PAYFINETYPE")
        If finetype = "1" Then
            rbtDeposit.Checked = True
            rbtCash.Checked = False
        Else
            rbtDeposit.Checked = False
            rbtCash.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change of rbtDeposit.Checked, whether by user or code, and stores PAYFINETYPE
    ''' at once without the save button: "1" when deposit is checked, otherwise "0".
    ''' </summary>
    Private Sub rbtDeposit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDeposit.CheckedChanged
        Dim Opt As String = "0"
        strSQL = "update lib_parameter set value = :val "
        strSQL += " where upper(key) = 'PAYFINETYPE'"
        Dim prams() As Database.SQLParam = _
                  {New Database.SQLParam(":val", If(rbtDeposit.Checked = True, "1", "0"), OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        db.Execute(strSQL, prams)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds dgvInsure from every lib_itemclass row. Columns are added in the order name,
    ''' insurevalue, id, and btnSave_Click and btnAdd_Click later read the rate and id back by
    ''' column name.
    ''' </summary>
    Private Sub Load_Type0ItemClassRate()
        Dim Opt As String = "0"
        dgvInsure.Rows.Clear()
        strSQL = "select itemclassid, itemclassname,insurevalue from lib_itemclass "
        Dim db As New Database.DbExecute
        dtItemclassInsureVal = db.GetRows(strSQL, {})
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If Not IsNothing(dtItemclassInsureVal) Then
                For Each row As DataRow In dtItemclassInsureVal.Rows
                    dgvInsure.Rows.Add(row.Item("itemclassname").ToString(), row.Item("insurevalue").ToString, row.Item("itemclassid").ToString)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two mode buttons opposite and shows only the panel of the chosen mode. The
    ''' per-item-class grid is visible only in mode 0.
    ''' </summary>
    Private Sub rbtType0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtType0.CheckedChanged
        If rbtType0.Checked Then
            rbtType1.Checked = False
            pnlType1.Visible = False
            pnltype0.Visible = True
            dgvInsure.Visible = True
        Else
            rbtType1.Checked = True
            pnlType1.Visible = True
            pnltype0.Visible = False
            dgvInsure.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the mode chosen on screen. Both branches reuse the one update statement with :val and
    ''' :keyname bound differently. In mode 0 the loop then replaces strSQL with the item-class
    ''' update.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Opt As String = "0"
        Dim inType As String = "0"
        Dim db As New Database.DbExecute

        strSQL = "update lib_parameter set value = :val "
        strSQL += " where upper(key) = :keyname "

        If rbtType0.Checked = True Then
            Try
                inType = "0"
                Dim prams() As Database.SQLParam = _
                   {New Database.SQLParam(":val", inType, OracleDbType.Varchar2, 100), _
                    New Database.SQLParam(":keyname", "INSURETYPE", OracleDbType.Varchar2, 100)}
                ' INSURETYPE is written before the rates, so a failure here stops the save before
                ' any item class changes.
                db.Execute(strSQL, prams)
                If db.GetError <> "" Then
                    MessageBox.Show(db.GetError)
                    Exit Sub
                End If
                Dim saved As Boolean = True

                ' A failed row shows its error but the loop goes on, so later rows are still
                ' saved. The success message appears only when no row failed.
                For Each row As DataGridViewRow In dgvInsure.Rows
                    strSQL = " update lib_itemclass set insurevalue  = :insureval "
                    strSQL += " where itemclassid = :itemclassid"
                    Dim prams1() As Database.SQLParam = _
                       {New Database.SQLParam(":insureval", row.Cells("colinsureRate").Value.ToString(), OracleDbType.Varchar2, 100), _
                        New Database.SQLParam(":itemclassid", row.Cells("colitemclassid").Value.ToString(), OracleDbType.Varchar2, 100)}
                    db.Execute(strSQL, prams1)
                    If db.GetError <> "" Then
                        MessageBox.Show(db.GetError)
                        saved = False
                    End If
                Next
                If saved Then
                    MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Else
            ' Only a blank rate is rejected here; the trimmed text is stored as given.
            If txtrate.Text.Trim() = "" Then
                MessageBox.Show("กรุณาระบุเปอร์เซ็นต์การคิดค่ามัดจำ")
                Exit Sub
            Else
                Try
                    inType = "1"
                    Dim prams() As Database.SQLParam = _
                       {New Database.SQLParam(":val", inType, OracleDbType.Varchar2, 100), _
                        New Database.SQLParam(":keyname", "INSURETYPE", OracleDbType.Varchar2, 100)}
                    db.Execute(strSQL, prams)
                    If db.GetError <> "" Then
                        MessageBox.Show(db.GetError)
                        Exit Sub
                    End If

                    Dim param() As Database.SQLParam = _
                       {New Database.SQLParam(":val", txtrate.Text.Trim(), OracleDbType.Varchar2, 100), _
                        New Database.SQLParam(":keyname", "INSUREPERCENT", OracleDbType.Varchar2, 100)}
                    ' INSURETYPE has already been set to "1" when this second update runs, so a
                    ' failure here leaves the mode changed and the old percentage in place.
                    db.Execute(strSQL, param)
                    If db.GetError <> "" Then
                        MessageBox.Show(db.GetError)
                        Exit Sub
                    End If

                    MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Handled to True drops the key, so only characters that CheckDigitOnly accepts reach
    ''' the box.
    ''' </summary>
    Private Sub textbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInsureallItemclass.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(KeyAscii)
    End Sub

    ''' <summary>
    ''' Returns True for keys to block and False for those allowed: digits 48 to 57, backspace,
    ''' enter and the dot. Any number of dots passes, so text like "1.2.3" can be typed and is
    ''' rejected later by the TryParse in the Enter handler.
    ''' </summary>
    Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57 '0 to 9 
                Return False 'no error
            Case 8 '// for backspace
                Return False
            Case 13 '// for enter
                Return False
            Case 46 '// for dot key.
                Return False
            Case Else
                Return True 'error
        End Select
    End Function

    ''' <summary>
    ''' On Enter, copies one rate into every item-class row. The grid is loaded first if it is
    ''' empty, so the rate has rows to fill.
    ''' </summary>
    Private Sub txtInsureallItemclass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInsureallItemclass.KeyDown
        Dim arate As Double
        If e.KeyCode = Keys.Enter Then
            If txtInsureallItemclass.Text.Trim = "" Then
                MessageBox.Show("กรุณาระบุอัตราค่ามัดจำ")
                Exit Sub
            End If
            If dgvInsure.Rows.Count = 0 Then
                Load_Type0ItemClassRate()
            End If
            ' Input such as "1.2.3" fails here and no row changes. A valid "2.5" is stored in each
            ' cell as the Double 2.5.
            If Not Double.TryParse(txtInsureallItemclass.Text.Trim, arate) Then
                MessageBox.Show("กรุณาระบุอัตราค่ามัดจำ")
                Exit Sub
            End If
            For Each row As DataGridViewRow In dgvInsure.Rows
                row.Cells("colinsurerate").Value = arate
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens frmInsureRate with the item-class table and copies back the rates it returns, matching
    ''' rows by itemclassid. If the dialog is not confirmed, dtrate stays a new table with no
    ''' columns, the Contains check fails and the grid is left as it was.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim dtrate As New DataTable
        If IsNothing(dtItemclassInsureVal) Then
            Load_Type0ItemClassRate()
        End If
        Dim row() As DataRow
        Dim frm As New frmInsureRate(dtItemclassInsureVal)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dtrate = frm.dtrate
        End If
        If Not IsNothing(dtrate) AndAlso dtrate.Columns.Contains("itemclassid") Then
            For Each rw As DataGridViewRow In dgvInsure.Rows
                ' The id is quoted as a string literal in the filter expression. A grid row with
                ' no match in the returned table keeps its current rate.
                row = dtrate.Select("itemclassid = '" & rw.Cells("colitemclassid").Value.ToString() & "'")
                If row.Count > 0 Then
                    rw.Cells("colinsurerate").Value = row(0).Item("insurevalue").ToString
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Lists every location and member-type pair from lib_ptdefinition. A status of 0 maps to one
    ''' label and any other value to the second. The last three cells hold locationid, pttypeid and
    ''' the raw status, which the filter and edit handlers compare against. New rows are visible, so
    ''' a reload clears any earlier filtering.
    ''' </summary>
    Sub Load_ExceptInsure()
        Dim Opt As String = "0"
        dgvEInsure.Rows.Clear()
        strSQL = "select l.locationnamethai, p.PTTYPENAMETHAI, d.insurestatus,"
        strSQL += " case d.insurestatus when 0 then 'ละเว้นค่ามัดจำ' else 'หักค่ามัดจำ' end as insurestatusname ,"
        strSQL += " d.locationid, d.pttypeid"
        strSQL += " from lib_ptdefinition d, lib_location l, lib_pttype p "
        strSQL += " where d.locationid = l.locationid "
        strSQL += " and d.pttypeid = p.pttypeid "
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, {})
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If Not IsNothing(dt) Then
                For Each row As DataRow In dt.Rows
                    dgvEInsure.Rows.Add(row("locationnamethai").ToString(), row("PTTYPENAMETHAI").ToString(), row("insurestatusname").ToString, row("locationid").ToString, row("pttypeid").ToString, row("insurestatus").ToString)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the member-type and location combos from active rows. Each gets an extra first entry
    ''' with id 0 that the filter reads as "all", and the database rows with id 0 are excluded so
    ''' that entry is never duplicated. Location 99 is left out too.
    ''' </summary>
    Sub Load_ExceptInsureCombo()
        Dim Opt As String = "0"
        Dim dt, dt1 As DataTable
        Dim db As New Database.DbExecute
        strSQL = " select  pttypeid , pttypenamethai from lib_pttype where pttypestatus = 1 and pttypeid <> 0 "
        dt1 = db.GetRows(strSQL, {})
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim dr As DataRow
            dr = dt1.NewRow
            dr.Item("pttypeid") = 0
            dr.Item("pttypenamethai") = "ทั้งหมด"
            dt1.Rows.InsertAt(dr, 0)

            If Not IsNothing(dt1) Then
                cbopttype.DataSource = dt1
                cbopttype.DisplayMember = "pttypenamethai"
                cbopttype.ValueMember = "pttypeid"
                cbopttype.SelectedIndex = 0
            End If
        End If

        strSQL = " select locationid, locationnamethai from lib_location where locationstatus = 1 " _
                + " and locationid <> 0 and locationid <> 99   " ' ไม่เอา รับรายภาค
        dt = db.GetRows(strSQL, {})
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, Opt, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim dr As DataRow
            dr = dt.NewRow
            dr.Item("locationid") = 0
            dr.Item("locationnamethai") = "ทั้งหมด"
            dt.Rows.InsertAt(dr, 0)

            If Not IsNothing(dt) Then
                cboLocation.DataSource = dt
                cboLocation.DisplayMember = "locationnamethai"
                cboLocation.ValueMember = "locationid"
                cboLocation.SelectedIndex = 0
            End If

            ' Status ids follow insurestatus, with "2" added to mean all statuses. Setting
            ' SelectedValue raises cboStatus_SelectedIndexChanged, which runs the filter.
            Dim dtstatus As New DataTable
            dtstatus.Columns.Add("id")
            dtstatus.Columns.Add("name")
            dtstatus.Rows.Add("1", "หักค่ามัดจำ")
            dtstatus.Rows.Add("0", "ละเว้นค่ามัดจำ")
            dtstatus.Rows.Add("2", "ทั้งหมด")
            cboStatus.ComboBox.DataSource = dtstatus
            cboStatus.ComboBox.DisplayMember = "name"
            cboStatus.ComboBox.ValueMember = "id"
            cboStatus.ComboBox.SelectedValue = "2"

        End If
    End Sub


    ''' <summary>
    ''' A new waiver entry may add a location or type, so both the combos and the grid are reloaded
    ''' after OK.
    ''' </summary>
    Private Sub tsbExceptInsure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExceptInsure.Click
        Dim frm As New FrmExceptInsure
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Load_ExceptInsureCombo()
            Load_ExceptInsure()
        End If
    End Sub

    Private Sub tsbsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbsearch.Click
        If pblSearch.Visible Then
            pblSearch.Visible = False
        Else
            pblSearch.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' All three combos lead to the one filter routine, so a change to any of them is applied
    ''' together with the others.
    ''' </summary>
    Private Sub cboLocation_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLocation.SelectionChangeCommitted
        cbopttype_SelectionChangeCommitted(Nothing, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Shows or hides rows in place without querying again. A type or location of "0" and a status
    ''' of "2" mean no restriction, and each branch compares only the cells that are restricted. For
    ''' example, type 0, location 5 and status 2 take the third branch and show just the rows whose
    ''' locationid is 5. EndEdit commits any pending cell edit first, so compared values are
    ''' current.
    ''' </summary>
    Private Sub cbopttype_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbopttype.SelectionChangeCommitted
        Dim flag As Boolean = True
        dgvEInsure.EndEdit()
        If cbopttype.SelectedValue.ToString = "0" And cboLocation.SelectedValue.ToString = "0" And cboStatus.ComboBox.SelectedValue.ToString = "2" Then 'แสดงทั้งหมด
            For Each r As DataGridViewRow In dgvEInsure.Rows
                r.Visible = True
            Next
        ElseIf cbopttype.SelectedValue.ToString = "0" And cboLocation.SelectedValue.ToString = "0" Then 'ทุกสาขาและทุกประเภทสมาชิก แยกตามสถานะ
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("coleinsurestatus").Value.ToString = cboStatus.ComboBox.SelectedValue.ToString Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next
        ElseIf cbopttype.SelectedValue.ToString = "0" And cboStatus.ComboBox.SelectedValue.ToString = "2" Then 'ทุกประเภท แยกทุกสถานะ
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("colelocationid").Value.ToString = cboLocation.SelectedValue.ToString Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next
        ElseIf cboLocation.SelectedValue.ToString = "0" And cboStatus.ComboBox.SelectedValue.ToString = "2" Then 'แยกทุกสาขาและทุกสถานะ
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("colepttypeid").Value.ToString = cbopttype.SelectedValue.ToString Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next
        ElseIf cbopttype.SelectedValue.ToString = "0" Then 'ทุกประเภท แยกสาขาและสถานะ
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("colelocationid").Value.ToString = cboLocation.SelectedValue.ToString And r.Cells("coleinsurestatus").Value.ToString = cboStatus.ComboBox.SelectedValue.ToString Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next
        ElseIf cboLocation.SelectedValue.ToString = "0" Then 'ทุกสาขา แยกประเภทและสถานะ
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("colepttypeid").Value.ToString = cbopttype.SelectedValue.ToString And r.Cells("coleinsurestatus").Value.ToString = cboStatus.ComboBox.SelectedValue.ToString Then
                    r.Visible = True
                Else
                    r.Visible = False
                End If
            Next

        Else
            For Each r As DataGridViewRow In dgvEInsure.Rows
                If r.Cells("colepttypeid").Value.ToString = cbopttype.SelectedValue.ToString And _
                    r.Cells("colelocationid").Value.ToString = cboLocation.SelectedValue.ToString Then
                    If cboStatus.ComboBox.SelectedValue.ToString = "2" Then
                        r.Visible = True
                    Else
                        If r.Cells("coleinsurestatus").Value.ToString = cboStatus.ComboBox.SelectedValue.ToString Then
                            r.Visible = True
                        Else
                            r.Visible = False
                        End If
                    End If

                Else
                    r.Visible = False
                End If
            Next
        End If
        dgvEInsure.Refresh()
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        cbopttype_SelectionChangeCommitted(Nothing, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks on the header row or header column give an index of -1 and are ignored. Only the
    ''' coleedit column opens the editor, with the row's location, type and status, and a confirmed
    ''' edit reloads the combos and the grid.
    ''' </summary>
    Private Sub dgvEInsure_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEInsure.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Select Case dgvEInsure.Columns(e.ColumnIndex).Name
            Case dgvEInsure.Columns("coleedit").Name
                Dim frm As New FrmExceptInsure(dgvEInsure.CurrentRow.Cells("colelocationid").Value.ToString, dgvEInsure.CurrentRow.Cells("colepttypeid").Value.ToString, dgvEInsure.CurrentRow.Cells("coleinsurestatus").Value.ToString)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Load_ExceptInsureCombo()
                    Load_ExceptInsure()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the Enter handler, this copies the raw trimmed text into every row without parsing
    ''' it. It then moves focus to the save button.
    ''' </summary>
    Private Sub txtInsureallItemclass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInsureallItemclass.Leave
        If txtInsureallItemclass.Text.Trim = "" Then
            Exit Sub
        End If
        Dim arate As String = txtInsureallItemclass.Text.Trim
        For Each row As DataGridViewRow In dgvInsure.Rows
            row.Cells("colinsurerate").Value = arate

        Next
        btnSave.Select()
    End Sub
End Class
