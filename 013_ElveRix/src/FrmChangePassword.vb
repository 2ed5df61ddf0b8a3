Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Profile menu: the signed-in officer changes the password. The current password must match the
''' stored MD5 hash; the new one is stored as its MD5 hash, as the login compares it.
''' </summary>
Public NotInheritable Class FrmChangePassword

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The login trims what is typed, so the passwords are trimmed here the same way.
        Dim newPassword As String = txtNewPassword.Text.Trim

        If newPassword = "" Then
            MessageBox.Show(getMessage("กรุณากรอกรหัสผ่านใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        ElseIf newPassword <> txtConfirmPassword.Text.Trim Then
            MessageBox.Show(getMessage("รหัสผ่านใหม่และการยืนยันรหัสผ่านไม่ตรงกัน"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim db As New DbExecute
        Dim officerid As New SQLParam(":officerid", Member.Users.UserID, OracleDbType.Varchar2, 100)
        Dim stored As String = db.GetResult("select password from lib_ptofficer where officerid=:officerid", officerid)
        If stored <> MD5.GetHast(txtOldPassword.Text.Trim) Then
            MessageBox.Show(getMessage("รหัสผ่านเดิมไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        db.Execute("update lib_ptofficer set password=:password where officerid=:officerid",
                   New SQLParam(":password", MD5.GetHast(newPassword), OracleDbType.Varchar2, 100), officerid)
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        MessageBox.Show(getMessage("เปลี่ยนรหัสผ่านเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
    End Sub
End Class
