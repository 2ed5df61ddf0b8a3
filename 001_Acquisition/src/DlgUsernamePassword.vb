' Lets the user set or change the login username and password stored on one LIB_ACQVENDOR row,
' identified by the ID passed to the constructor. The constructor loads the row through
' QueryVendor, which decides whether all three text boxes open for a first-time entry or only the
' username is shown and the Edit button is enabled. Edit unlocks the two password boxes, and Save
' validates the inputs before writing the username and a transformed password back with an UPDATE
' keyed on the stored ID. The three text boxes share one key filter that accepts only ASCII
' letters, digits, backspace and delete.
Imports BelsaVik

Public Class DlgUsernamePassword

    ''' <summary>
    ''' InitializeComponent must run before QueryVendor, because QueryVendor reads and changes the
    ''' designer's text boxes and the Edit button.
    ''' </summary>
    Public Sub New(ByVal vdid As String)
        MyBase.New()
        InitializeComponent()

        ' The ID is kept so that btnSave_Click can use it later as the WHERE key of the UPDATE.
        _VDID = vdid
        QueryVendor(vdid)
    End Sub

    Public Enum Mode
        add
        edit
    End Enum

    Private formID As Int32 = GlobalVar._DlgUsernamePassword
    Private myMode As Mode

    Public ReadOnly Property _mode() As Mode
        Get
            Return myMode
        End Get
    End Property

    Private objClass As New AcqClass
    Private strSQL As String = ""
    Private old_Password As String = ""
    Private new_Password As String = ""
    Private confirm_Password As String = ""
    ''' <summary>
    ''' Set only in the constructor, and used as the :vdid parameter when saving.
    ''' </summary>
    Private _VDID As String = ""

    ''' <summary>
    ''' Reads the vendor row and sets up the form for it. If no row comes back, the controls keep
    ''' their designer state.
    ''' </summary>
    Private Sub QueryVendor(ByVal vdid As String)
        Try
            Dim dtVendor As New DataTable
            Dim db As New Database.DbExecute
            strSQL = "SELECT * FROM LIB_ACQVENDOR WHERE VDID= :vdid"
            dtVendor = db.GetRows(strSQL, New Database.SQLParam(":vdid", vdid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))

            If dtVendor.Rows.Count <> 0 And dtVendor IsNot Nothing Then
                ' An empty username means no login exists yet, so all three boxes become editable
                ' and Edit is disabled because there is nothing to change.
                If dtVendor.Rows(0)("VDUSERNAME").ToString = "" Then
                    '------ Change status VDUSERNAME------
                    txtUsername.Text = ""
                    txtPassword.Text = ""
                    txtConfirmPass.Text = ""
                    txtUsername.ReadOnly = False
                    txtPassword.ReadOnly = False
                    txtConfirmPass.ReadOnly = False
                    txtUsername.BackColor = SystemColors.Window
                    txtPassword.BackColor = SystemColors.Window
                    txtConfirmPass.BackColor = SystemColors.Window
                    txtUsername.BorderStyle = BorderStyle.Fixed3D
                    txtPassword.BorderStyle = BorderStyle.Fixed3D
                    txtConfirmPass.BorderStyle = BorderStyle.Fixed3D

                    btnEdit.Enabled = False
                Else
                    ' An existing username is only shown here. The password boxes keep their
                    ' designer state until Edit is clicked.
                    txtUsername.Text = dtVendor.Rows(0)("VDUSERNAME").ToString
                    btnEdit.Enabled = True
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks only the two password boxes. The username box is left as it is, so an existing
    ''' username is not edited on this path.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        txtPassword.ReadOnly = False
        txtConfirmPass.ReadOnly = False
        txtPassword.BackColor = SystemColors.Window
        txtConfirmPass.BackColor = SystemColors.Window
        txtPassword.BorderStyle = BorderStyle.Fixed3D
        txtConfirmPass.BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' The checks run in this order: username is at least 6 characters, password is not empty and
    ''' at least 6 characters, confirmation is not empty, and confirmation equals the password. The
    ''' first failure shows a message, puts focus on that box and exits without saving.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtUsername.TextLength <> 0 Then
            If txtUsername.Text = "" Then
                MessageBox.Show(getMessage("โปรดระบุชื่อผู้ใช้งาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtUsername.Select()
                Exit Sub
            ElseIf txtUsername.TextLength < 6 Then
                MessageBox.Show(getMessage("โปรดระบุชื่อผู้ใช้งาน อย่างน้อย 6 อักขระ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtUsername.Select()
                Exit Sub
            End If

            If txtPassword.Text = "" Then
                MessageBox.Show(getMessage("โปรดระบุรหัสผ่าน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPassword.Select()
                Exit Sub
            ElseIf txtPassword.TextLength < 6 Then
                MessageBox.Show(getMessage("โปรดระบุรหัสผ่าน อย่างน้อย 6 อักขระ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPassword.Select()
                Exit Sub
            End If

            If txtConfirmPass.Text = "" Then
                MessageBox.Show(getMessage("โปรดยืนยันรหัสผ่าน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtConfirmPass.Select()
                Exit Sub
            End If

            new_Password = txtPassword.Text
            confirm_Password = txtConfirmPass.Text
            If old_Password <> "" Then
                If new_Password = confirm_Password Then
                    new_Password = txtPassword.Text
                Else
                    ' On a mismatch only the confirmation box is cleared, so the user retypes that
                    ' box alone.
                    MessageBox.Show(getMessage("โปรดยืนยันรหัสผ่านให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtConfirmPass.Clear()
                    txtConfirmPass.Select()
                    Exit Sub
                End If
            Else
                If new_Password = confirm_Password Then
                    new_Password = txtPassword.Text
                Else
                    MessageBox.Show(getMessage("โปรดยืนยันรหัสผ่านให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtConfirmPass.Clear()
                    txtConfirmPass.Select()
                    Exit Sub
                End If
            End If
        Else
            MessageBox.Show(getMessage("โปรดระบุชื่อผู้ใช้งาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUsername.Select()
            Exit Sub
        End If

        Try
            strSQL = "UPDATE LIB_ACQVENDOR SET "
            strSQL &= " VDUSERNAME = :username"
            strSQL &= " ,VDPASSWORD= :password"
            strSQL &= " WHERE VDID= :vdid"

            Dim exc As New Database.DbExecute
            ' The username goes through objClass.ReTextToInsert. The stored password is the result
            ' of MD5.GetHast on new_Password, not the typed text. All three parameters are bound
            ' as Varchar2 with size 100.
            exc.Execute(strSQL, New Database.SQLParam(":username", objClass.ReTextToInsert(txtUsername.Text), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                        New Database.SQLParam(":password", MD5.GetHast(new_Password), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                        New Database.SQLParam(":vdid", _VDID, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
            ' The dialog closes with OK only when GetError returns empty text. Otherwise it stays
            ' open and no success message is shown.
            If exc.GetError = "" Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            ' Save failures use step 2, so the code reads "06.<formID>.2.1".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry, not Cancel, so a caller that checks DialogResult sees Retry.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of the three text boxes makes the same ChangeKeyBoard(0) call when it gets focus.
    ''' </summary>
    Private Sub txtUsername_GotFocus(sender As Object, e As EventArgs) Handles txtUsername.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' The key filter lets through backspace (8), digits 48–57, uppercase letters 65–90, lowercase
    ''' letters 97–122 and delete (127). Any other key, such as a space (32), is blocked by setting
    ''' e.Handled.
    ''' </summary>
    Private Sub txtUsername_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsername.KeyPress
        Dim KeyAscii As Int32 = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If
        If KeyAscii >= 48 And KeyAscii <= 57 Then
            Exit Sub
        End If
        If KeyAscii >= 65 And KeyAscii <= 90 Then
            Exit Sub
        End If
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub txtPassword_GotFocus(sender As Object, e As EventArgs) Handles txtPassword.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' This is the same filter as for the username box, so passwords can contain only ASCII letters
    ''' and digits.
    ''' </summary>
    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        Dim KeyAscii As Int32 = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If
        If KeyAscii >= 48 And KeyAscii <= 57 Then
            Exit Sub
        End If
        If KeyAscii >= 65 And KeyAscii <= 90 Then
            Exit Sub
        End If
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    Private Sub txtConfirmPass_GotFocus(sender As Object, e As EventArgs) Handles txtConfirmPass.GotFocus
        objClass.ChangeKeyBoard(0)
    End Sub

    ''' <summary>
    ''' The confirmation box uses the identical filter, so any password typed in the password box
    ''' can also be typed here to match.
    ''' </summary>
    Private Sub txtConfirmPass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtConfirmPass.KeyPress
        Dim KeyAscii As Int32 = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If
        If KeyAscii >= 48 And KeyAscii <= 57 Then
            Exit Sub
        End If
        If KeyAscii >= 65 And KeyAscii <= 90 Then
            Exit Sub
        End If
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            Exit Sub
        End If
        If KeyAscii = 127 Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

End Class
