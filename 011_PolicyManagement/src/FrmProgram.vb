' Edits one academic program record in an add, view or edit mode chosen by the constructor. The
' constructor fills the status and faculty combo boxes first, so that Refresh can set the control
' states and, for view and edit, load the record into them. Save checks the inputs, then either
' creates a new Program or updates the one loaded by CurrentProgram. It sets DialogResult to OK
' only when the save succeeds.
#Region "Imports"
#End Region

Public Class FrmProgram
    Inherits BelsaVik._inheritForm

#Region "Field"
    Private Const Formid As Integer = 86

    Private PG As Program
    Private mode As Integer ' 1 = Add , 2 = View , 3 = Edit
    Private KeyID As String
    ''' <summary>
    ''' dtfaculty holds every faculty and dtfacultyActive only those with facultystatus 1; the combo
    ''' box shows the active ones, and the full table is kept to name a faculty that is no longer
    ''' active.
    ''' </summary>
    Private dtstatus, dtfaculty, dtfacultyActive As DataTable

#End Region

    Sub New(ByVal _KeyID As String, ByVal _mode As Integer)
        InitializeComponent()
        mode = _mode
        KeyID = _KeyID
        ' Runs before Refresh can use the combo boxes, because CurrentProgram sets values that
        ' must exist in their data sources.
        load_combo()
    End Sub

    Public Overrides Sub Refresh()
        ' Any mode other than 1 to 3 leaves the controls as the designer set them, and no record
        ' is loaded.
        Select Case mode
            Case 1  ' Add
                Me.Text = getMessage("เพิ่มสาขาวิชา")
                txtProgramTh.ReadOnly = False
                txtProgramEng.ReadOnly = False
                txtProgramInitTh.ReadOnly = False
                txtProgramInitEng.ReadOnly = False
                cboProgramFac.Enabled = True
                cboProgramStatus.Enabled = True
            Case 2  ' View
                Me.Text = getMessage("ข้อมูลสาขาวิชา")
                btnProgramSave.Visible = False
                txtProgramTh.ReadOnly = True
                txtProgramEng.ReadOnly = True
                txtProgramInitTh.ReadOnly = True
                txtProgramInitEng.ReadOnly = True
                cboProgramFac.Enabled = False
                cboProgramStatus.Enabled = False
                CurrentProgram(KeyID)
            Case 3  ' edit
                Me.Text = getMessage("แก้ไขสาขาวิชา")
                txtProgramTh.ReadOnly = False
                txtProgramEng.ReadOnly = False
                txtProgramInitTh.ReadOnly = False
                txtProgramInitEng.ReadOnly = False
                cboProgramFac.Enabled = True
                cboProgramStatus.Enabled = True
                CurrentProgram(KeyID)
        End Select
    End Sub

#Region "Method"


    Private Sub CurrentProgram(ByVal keyid As String)


        Try
            PG = New Program(keyid)
            txtProgramInitTh.Text = PG.InitialTH
            txtProgramInitEng.Text = PG.InitialEN
            txtProgramTh.Text = PG.NameTH
            txtProgramEng.Text = PG.NameEN
            ' Index works as the status id only because load_combo adds the rows in id order:
            ' index 0 holds ID "0" and index 1 holds ID "1".
            cboProgramStatus.SelectedIndex = PG.Statusid
            ' The faculty id is matched as a string against the first column of the active table,
            ' so an inactive faculty is never set as the selected value.
            If (From dr As DataRow In dtfacultyActive.Rows Select id = dr(0).ToString()).ToList().Contains(PG.FACULTYID.ToString) Then
                cboProgramFac.SelectedValue = PG.FACULTYID
            Else

                ' Looks up the inactive faculty in the full table to show its Thai name, which
                ' asks the user to choose a new faculty; the combo box stays empty, so saving is
                ' blocked until they do.
                Dim rows As DataRow() = dtfaculty.Select("facultyid = " & PG.FACULTYID)

                lblresult.Text = String.Format("สำนักวิชา/คณะทีสังกัด :{0} ถูกลบข้อมูลแล้ว โปรดกำหนดค่าใหม่", rows(0)("facultynamethai").ToString())
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "0") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SaveProgram()

        Try

            ' check valid
            If (txtProgramTh.Text = "") Then
                MessageBox.Show(getMessage("โปรดระบุชื่อประเภทสมาชิก (ไทย)"))
                txtProgramTh.Select()
                Exit Sub
            End If
            If (cboProgramStatus.SelectedIndex = -1) Then
                MessageBox.Show(getMessage("โปรดระบุสถานะ"))
                cboProgramStatus.Select()
                Exit Sub
            End If
            If (cboProgramFac.SelectedIndex = -1) Then
                MessageBox.Show(getMessage("โปรดระบุคณะ"))
                cboProgramFac.Select()
                Exit Sub
            End If


            ' Any mode except 1 takes the update branch, which relies on PG having been loaded by
            ' CurrentProgram.
            If (mode = 1) Then
                PG = New Program
                ' SelectedValue is the string "0" or "1" from the untyped ID column; a new program
                ' may not be saved with status 0.
                If (CInt(cboProgramStatus.SelectedValue) = 0) Then
                    MessageBox.Show("โปรดกำหนดสถานะเป็น ใช้งาน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cboProgramStatus.Select()
                    Exit Sub
                End If
                PG.NameTH = txtProgramTh.Text
                PG.NameEN = txtProgramEng.Text
                PG.InitialTH = txtProgramInitTh.Text
                PG.InitialEN = txtProgramInitEng.Text
                PG.Statusid = cboProgramStatus.SelectedValue
                PG.FACULTYID = cboProgramFac.SelectedValue
                ' DialogResult is set only when SetProgram or UpdateProgram returns True, so a
                ' failed save leaves the form open.
                If (PG.SetProgram()) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                PG.NameTH = txtProgramTh.Text
                PG.NameEN = txtProgramEng.Text
                PG.InitialTH = txtProgramInitTh.Text
                PG.InitialEN = txtProgramInitEng.Text
                PG.Statusid = cboProgramStatus.SelectedValue
                PG.FACULTYID = cboProgramFac.SelectedValue
                If (PG.UpdateProgram) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "0") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
#End Region

#Region "Control"

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramSave.Click
        SaveProgram()
    End Sub

    Private Sub btnProgramClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramClose.Click
        Me.Close()
    End Sub

    Public Sub load_combo()
        'Status
        dtstatus = New DataTable
        dtstatus.Columns.Add("ID")
        dtstatus.Columns.Add("Name")

        Dim r1 As DataRow = dtstatus.NewRow
        ' The row order here is what lets CurrentProgram select a status by index.
        r1("ID") = "0"
        r1("Name") = getMessage("ไม่ใช้งาน")
        dtstatus.Rows.Add(r1)

        Dim r2 As DataRow = dtstatus.NewRow
        r2("ID") = "1"
        r2("Name") = getMessage("ใช้งาน")
        dtstatus.Rows.Add(r2)


        If Not IsNothing(dtstatus) Then
            cboProgramStatus.DataSource = dtstatus
            cboProgramStatus.ValueMember = "ID"
            cboProgramStatus.DisplayMember = "Name"
            cboProgramStatus.SelectedIndex = -1
        End If

        dtfaculty = New DataTable
        dtfacultyActive = New DataTable
        dtfaculty = Faculty.GetAllFaculty(False)
        ' CopyToDataTable throws when no faculty has status 1, so the constructor fails in that
        ' case.
        dtfacultyActive = dtfaculty.Select("facultystatus = 1").CopyToDataTable

        If Not IsNothing(dtfacultyActive) Then
            cboProgramFac.DataSource = dtfacultyActive
            cboProgramFac.ValueMember = "FACULTYID"
            cboProgramFac.DisplayMember = "FACULTYNAMETHAI"
        End If

        ' Starts with no faculty selected, so add mode needs an explicit choice to pass the check
        ' in SaveProgram.
        cboProgramFac.SelectedIndex = -1

    End Sub

#End Region


    ''' <summary>
    ''' The Thai-name boxes switch input to "T" when they get focus, and the English boxes switch it
    ''' to "E".
    ''' </summary>
    Private Sub txtTH_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProgramTh.GotFocus, txtProgramInitTh.GotFocus
        POMod.ChangeKeyBoard("T")
    End Sub
    Private Sub txtEn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProgramEng.GotFocus, txtProgramInitEng.GotFocus
        POMod.ChangeKeyBoard("E")
    End Sub
End Class
