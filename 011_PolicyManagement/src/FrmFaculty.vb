''' <summary>
''' Edits one faculty record in a dialog whose behaviour is set by the mode passed to the
''' constructor. Mode 1 builds a new Faculty and saves it with SetFaculty. Mode 2 shows a loaded
''' record read-only with the save button hidden. Mode 3 loads the record and writes changes with
''' UpdateFaculty. The constructor fills the status combo first; Refresh then sets the title and
''' field locks and, for modes 2 and 3, loads the record named by KeyID into the shared FT field,
''' which SaveFaculty reuses in mode 3, so Refresh must run before an edit is saved.
''' </summary>
Public Class FrmFaculty
    Inherits BelsaVik._inheritForm
    Private Const Formid As Integer = 81
    Private FT As Faculty
    Private mode As Integer
    Private KeyID As String
    Private dtstatus As DataTable

    Sub New(ByVal _KeyID As String, ByVal _mode As Integer)
        ' This call is required by designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mode = _mode
        KeyID = _KeyID
        ' load_combo runs after InitializeComponent because it binds the designer-created combo.
        load_combo()
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มสำนักวิชา/คณะ")
                txtFacultyTH.ReadOnly = False
                txtFacultyEng.ReadOnly = False
                txtFacultyInitTH.ReadOnly = False
                txtFacultyInitEng.ReadOnly = False
                cboFacultyStatus.Enabled = True
            Case 2
                Me.Text = getMessage("ข้อมูลสำนักวิชา/คณะ")
                btnFacultySave.Visible = False
                txtFacultyTH.ReadOnly = True
                txtFacultyEng.ReadOnly = True
                txtFacultyInitTH.ReadOnly = True
                txtFacultyInitEng.ReadOnly = True
                cboFacultyStatus.Enabled = False
                CurrentFaculty(KeyID)
            Case 3
                Me.Text = getMessage("แก้ไขสำนักวิชา/คณะ")
                txtFacultyTH.ReadOnly = False
                txtFacultyEng.ReadOnly = False
                txtFacultyInitTH.ReadOnly = False
                txtFacultyInitEng.ReadOnly = False
                cboFacultyStatus.Enabled = True
                CurrentFaculty(KeyID)
        End Select
    End Sub

    Private Sub CurrentFaculty(ByVal keyid As String)
        Try
            FT = New Faculty(keyid)
            txtFacultyInitTH.Text = FT.InitialTH
            txtFacultyInitEng.Text = FT.InitialEN
            txtFacultyTH.Text = FT.NameTH
            txtFacultyEng.Text = FT.NameEN
            ' The status id is used directly as a list index, which works because load_combo adds
            ' ID 0 at index 0 and ID 1 at index 1, so Statusid 1 selects the row with ID "1".
            cboFacultyStatus.SelectedIndex = FT.Statusid
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SaveFaculty()
        Try
            ' Only the Thai name and a status are required; the English name and both initials may
            ' be left empty.
            If txtFacultyTH.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุชื่อประเภทสมาชิก (ไทย)"))
                txtFacultyTH.Select()
                Exit Sub
            ElseIf cboFacultyStatus.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุสถานะ"))
                cboFacultyStatus.Select()
                Exit Sub
            ElseIf mode = 1 Then
                ' A new record must start with status 1; choosing the row with ID 0 stops the
                ' save.
                If CInt(cboFacultyStatus.SelectedValue) = 0 Then
                    MessageBox.Show("โปรดกำหนดสถานะเป็น ใช้งาน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cboFacultyStatus.Select()
                    Exit Sub
                End If
                FT = New Faculty
                FT.NameTH = txtFacultyTH.Text
                FT.NameEN = txtFacultyEng.Text
                FT.InitialTH = txtFacultyInitTH.Text
                FT.InitialEN = txtFacultyInitEng.Text
                FT.Statusid = CInt(cboFacultyStatus.SelectedValue)
                If FT.SetFaculty() Then
                    ' Setting DialogResult closes a form shown with ShowDialog and returns OK to
                    ' the caller; if the save returns False the form stays open.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            ElseIf mode = 3 Then
                ' Edits change the FT that CurrentFaculty loaded, so UpdateFaculty works on that
                ' same object.
                FT.NameTH = txtFacultyTH.Text
                FT.NameEN = txtFacultyEng.Text
                FT.InitialTH = txtFacultyInitTH.Text
                FT.InitialEN = txtFacultyInitEng.Text
                FT.Statusid = CInt(cboFacultyStatus.SelectedValue)
                If FT.UpdateFaculty() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-row status table, ID "0" then ID "1", with display names from getMessage, and
    ''' binds it to the combo by ID and Name.
    ''' </summary>
    Public Sub load_combo()
        dtstatus = New DataTable
        dtstatus.Columns.Add("ID")
        dtstatus.Columns.Add("Name")
        Dim drnonactive As DataRow = dtstatus.NewRow
        drnonactive.Item("ID") = "0"
        drnonactive.Item("Name") = getMessage("ไม่ใช้งาน")
        dtstatus.Rows.Add(drnonactive)

        Dim dractive As DataRow = dtstatus.NewRow
        dractive.Item("ID") = "1"
        dractive.Item("Name") = getMessage("ใช้งาน")
        dtstatus.Rows.Add(dractive)

        If Not IsNothing(dtstatus) Then
            cboFacultyStatus.DataSource = dtstatus
            cboFacultyStatus.ValueMember = "ID"
            cboFacultyStatus.DisplayMember = "Name"
            ' Starts with nothing selected, so in mode 1 the user must pick a status before
            ' saving; modes 2 and 3 replace this with the loaded status.
            cboFacultyStatus.SelectedIndex = -1
        End If
    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btnFacultySave.Click
        SaveFaculty()
    End Sub

    Private Sub btnFacultyClose_Click(sender As Object, e As EventArgs) Handles btnFacultyClose.Click
        Me.Close()
    End Sub

    Private Sub txtTH_GotFocus(sender As Object, e As EventArgs) Handles txtFacultyTH.GotFocus, txtFacultyInitTH.GotFocus
        ' Focusing either Thai-text box passes "T" to POMod.ChangeKeyBoard, while the English
        ' boxes below pass "E".
        POMod.ChangeKeyBoard("T")
    End Sub

    Private Sub txtEn_GotFocus(sender As Object, e As EventArgs) Handles txtFacultyInitEng.GotFocus, txtFacultyEng.GotFocus
        POMod.ChangeKeyBoard("E")
    End Sub
End Class
