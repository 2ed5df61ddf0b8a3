' Lets a patron's self-check password be set, with the user code for the given user id shown in
' the barcode box. The save button checks both password boxes in a fixed order and calls SavePwd
' only when every check passes. SavePwd stores a hash of the password in lib_ptuser and adds a
' lib_ptuserhistory row in one transaction. The outcome goes back to the caller through
' DialogResult. The key filter lets the password boxes accept only digits and a few control keys.
Imports Oracle.ManagedDataAccess.Client
Public Class FrmPTChangeSelfcheckPassword

    Private Const formid As Integer = 27
    Private Userid As String, Usercode As String

    Public Sub New(ByVal _userid As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' SavePwd keys both the update and the history row on this id.
        Userid = _userid
        txtUserBarcode.Text = PTUser.getUsercode(Userid)
        txtSelfcheckPwd.Select()
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Checks run in order, and the first failure shows a message, moves focus and stops before
        ' any save.
        If Trim(txtSelfcheckPwd.Text) = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblselfcheckpwd.Text)
            txtSelfcheckPwd.Select()
        ElseIf Trim(txtRepwd.Text) = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblrepwd.Text)
            txtRepwd.Select()
        ElseIf (txtSelfcheckPwd.Text <> "" AndAlso txtSelfcheckPwd.Text.Length < 4) Or txtSelfcheckPwd.Text.Length > 20 Then
            MessageBox.Show(getMessage("โปรดระบุรหัสผ่าน 4-20 ตัวอักษร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSelfcheckPwd.Select()
        ElseIf (txtSelfcheckPwd.Text <> "" AndAlso txtSelfcheckPwd.Text.Length > 20) Then
            MessageBox.Show(getMessage("โปรดระบุรหัสผ่าน 4-20 ตัวอักษร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSelfcheckPwd.Select()
        ElseIf Trim(txtSelfcheckPwd.Text) <> Trim(txtRepwd.Text) Then
            MessageBox.Show(getMessage("โปรดระบุรหัสผ่านใหม่อีกครั้ง"))
            txtSelfcheckPwd.Text = ""
            txtRepwd.Text = ""
            txtSelfcheckPwd.Select()
        ElseIf (SavePwd()) Then
            MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"))
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลไม่สำเร็จ"))
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Function SavePwd() As Boolean
        SavePwd = True
        ' The server time string splits on its space, giving the date in dtNow(0) and the time in
        ' dtNow(1) for the history row.
        Dim dtNow As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim oDbExec As New BelsaVik.Database.DbExecute
        Dim tran As OracleTransaction
        Dim Cmd As OracleCommand
        Dim sql As String

        With oDbExec

            ' If the connection cannot open, nothing is written and the message code ends in "2".
            If .OpenConn() Then
                Cmd = oDbExec.Conn.CreateCommand
                ' Both statements share this transaction, so the password change and its history
                ' row commit or roll back together.
                tran = oDbExec.Conn.BeginTransaction
                Cmd.Transaction = tran
                Try
                    sql = "Update lib_ptuser set sip2pwd = :password"
                    sql &= " where userid = :userid"
                    Cmd.Parameters.Clear()
                    ' The hash is taken from the untrimmed text.
                    Cmd.Parameters.Add(":password", BelsaVik.MD5.GetHast(txtSelfcheckPwd.Text))
                    Cmd.Parameters.Add(":userid", Userid)
                    Cmd.CommandText = sql
                    Cmd.ExecuteNonQuery()

                    sql = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    sql &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"

                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":actdate", dtNow(0))
                    Cmd.Parameters.Add(":acttime", dtNow(1))
                    Cmd.Parameters.Add(":officerid", PtMod.OfficerID)
                    ' The action id is stored as the text of the enum's integer value.
                    Cmd.Parameters.Add(":ptactionid", CInt(PTUser.PTACTType.CHANGEUSERPWD).ToString)
                    Cmd.Parameters.Add(":userid", Userid)
                    Cmd.CommandText = sql
                    Cmd.ExecuteNonQuery()


                    tran.Commit()
                Catch ex As Exception
                    tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formid, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SavePwd = False
                Finally
                    ' The connection closes after either a commit or a rollback.
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formid, 1, "2") & vbCrLf & oDbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SavePwd = False
                Exit Function
            End If

        End With
    End Function

    Private Sub txtMobile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRepwd.KeyPress, txtSelfcheckPwd.KeyPress
        Dim keyAscii As Short
        keyAscii = Asc(e.KeyChar)
        ' Setting Handled to True stops the key from reaching the box.
        e.Handled = CheckDigitOnly(keyAscii)
    End Sub

    Function CheckDigitOnly(ByVal index As Integer) As Boolean


        ' Codes 48-57 (digits), 8 (backspace), 13 (enter) and 46 ('.') are let through; any other
        ' key, such as 'a' (97), returns True and is blocked.
        Select Case index
            Case 48 To 57
                Return False
            Case 8, 13, 46
                Return False
            Case Else
                Return True
        End Select
    End Function
End Class
