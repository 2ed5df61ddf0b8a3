' A dialog that adds, shows or edits one member-type record, chosen by mode 1, 2 or 3. The
' constructor fills both combo boxes first, so that Refresh can then load the record into them.
' Refresh sets the controls for the mode and loads the record named by KeyID for modes 2 and 3.
' Save validates the input, then inserts or updates the record and closes the dialog with OK when
' that succeeds.
Imports BelsaVik
Imports BelsaVik.Database
Public Class FrmPatrontype
    Inherits _inheritForm
    ''' <summary>
    ''' Formid is the second part of the error codes shown when loading or saving fails.
    ''' </summary>
    Const Formid = 83
    Dim PT As PTType
    Dim mode As Integer
    Dim KeyID As String
    Dim dtStatus As DataTable
    Public Sub New(_KeyID As String, _mode As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mode = _mode
        KeyID = _KeyID
        load_combo()
    End Sub
    Overrides Sub Refresh()
        ' Any mode other than 1, 2 or 3 leaves the title and controls unchanged.
        Select Case mode
            Case 1
                Me.Text = getMessage("เพิ่มประเภทสมาชิก")
                txtPTTypename.ReadOnly = False
                txtPTTypenameEng.ReadOnly = False
                cboPTTypeGroup.Enabled = True
                cboPTTypeStatus.Enabled = True
            Case 2
                Me.Text = getMessage("ข้อมูลประเภทสมาชิก")
                btnPTTypeSave.Visible = False
                txtPTTypename.ReadOnly = True
                txtPTTypenameEng.ReadOnly = True
                cboPTTypeGroup.Enabled = False
                cboPTTypeStatus.Enabled = False
                CurrentPTType(KeyID)
            Case 3
                Me.Text = getMessage("แก้ไขประเภทสมาชิก")
                txtPTTypename.ReadOnly = False
                txtPTTypenameEng.ReadOnly = False
                cboPTTypeGroup.Enabled = True
                cboPTTypeStatus.Enabled = True
                CurrentPTType(KeyID)
        End Select
    End Sub
    Private Sub CurrentPTType(keyid As String)
        Try
            PT = New PTType(keyid)
            txtPTTypename.Text = PT.NameTH
            txtPTTypenameEng.Text = PT.NameEN
            ' The status row index is used directly as Statusid, which works only because
            ' load_combo adds ID 0 before ID 1.
            cboPTTypeStatus.SelectedIndex = PT.Statusid
            ' The group is selected by its PTGID value, so row order and ID gaps do not matter.
            cboPTTypeGroup.SelectedValue = CDec(PT.PTGID)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub SavePTType()
        Try
            ' The checks run in this order, and the first missing field gets focus and stops the
            ' save; the English name is optional.
            If txtPTTypename.Text = "" Then
                MessageBox.Show(getMessage("กรุุณาระบุชื่อประเภทสมาชิก (ไทย)"))
                txtPTTypename.Select()
                Exit Sub
            End If
            If cboPTTypeStatus.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุสถานะ"))
                cboPTTypeStatus.Select()
                Exit Sub
            End If
            If cboPTTypeGroup.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("กรุุณาระบุกลุ่มประเภทสมาชิก"))
                cboPTTypeGroup.Select()
                Exit Sub
            End If
            ' DialogResult is set to OK only when SetPTType or UpdatePTType returns True;
            ' otherwise the form stays open.
            If mode = 1 Then 'insert
                PT = New PTType
                PT.NameTH = txtPTTypename.Text
                PT.NameEN = txtPTTypenameEng.Text
                PT.Statusid = cboPTTypeStatus.SelectedIndex
                ' Reverse of the load mapping: the selected group row is saved by its PTGID value.
                PT.PTGID = CInt(cboPTTypeGroup.SelectedValue)
                If PT.SetPTType Then
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            ElseIf mode = 3 Then
                PT.NameTH = txtPTTypename.Text
                PT.NameEN = txtPTTypenameEng.Text
                PT.Statusid = cboPTTypeStatus.SelectedIndex
                PT.PTGID = CInt(cboPTTypeGroup.SelectedValue)
                If PT.UpdatePTType Then
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "0") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btnPTTypeSave.Click
        SavePTType()
    End Sub
    Dim Cirdd As Boolean
    Public Sub load_combo()
        ' The status list is built in code rather than read from the database, and its row order
        ' must stay 0 then 1 to match the save.
        dtStatus = New DataTable
        dtStatus.Columns.Add("ID")
        dtStatus.Columns.Add("Name")

        Dim row As DataRow
        row = dtStatus.NewRow
        row.Item("ID") = "0"
        row.Item("Name") = getMessage("ไม่ใช้งาน")
        dtStatus.Rows.Add(row)

        Dim row1 As DataRow
        row1 = dtStatus.NewRow
        row1.Item("ID") = "1"
        row1.Item("Name") = getMessage("ใช้งาน")
        dtStatus.Rows.Add(row1)

        Dim dbExec As New DbExecute
        ' If this query returns Nothing, the group combo stays empty and the group check in
        ' SavePTType blocks every save.
        Dim statusGr As DataTable = dbExec.GetRows("select * from lib_ptgroup")
        If Not IsNothing(statusGr) Then
            cboPTTypeGroup.DataSource = statusGr
            cboPTTypeGroup.ValueMember = "PTGID"
            cboPTTypeGroup.DisplayMember = "PTGNameThai"
        End If
        ' No group is preselected, so a new record must pick one; CurrentPTType sets it for an
        ' existing record.
        cboPTTypeGroup.SelectedIndex = -1

        If Not IsNothing(dtStatus) Then
            cboPTTypeStatus.DataSource = dtStatus
            cboPTTypeStatus.ValueMember = "ID"
            cboPTTypeStatus.DisplayMember = "Name"
            cboPTTypeStatus.SelectedIndex = -1
        End If
    End Sub
    Private Sub btnPTTypeClose_Click(sender As Object, e As EventArgs) Handles btnPTTypeClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each name box calls ChangeKeyBoard with its own code when it gets focus: T for the Thai box
    ''' and E for the English one.
    ''' </summary>
    Private Sub txtTH_GotFocus(sender As Object, e As EventArgs) Handles txtPTTypename.GotFocus
        ChangeKeyBoard("T")
    End Sub
    Private Sub txtEn_GotFocus(sender As Object, e As EventArgs) Handles txtPTTypenameEng.GotFocus
        ChangeKeyBoard("E")
    End Sub
End Class
