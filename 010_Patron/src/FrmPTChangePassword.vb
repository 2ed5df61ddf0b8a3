' Lets an officer set a new password for one user. The constructor fills in the user's code and
' name, and the save button checks the two password fields before calling SavePwd. SavePwd updates
' the stored password and adds a history row in one Oracle transaction, so both changes are
' committed or rolled back together. The dialog result tells the caller what happened: Retry if
' the save succeeded, OK if it failed, and Cancel if the user cancelled.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class FrmPTChangePassword

    Private Const formid As Integer = 27
    Private Userid As String
    Private Usercode As String

    ''' <summary>
    ''' Both SQL statements use the stored Userid; the barcode box shows the user code looked up
    ''' from it.
    ''' </summary>
    Public Sub New(ByVal _userid As String, ByVal _username As String)
        InitializeComponent()
        Userid = _userid
        txtUserBarcode.Text = PTUser.getUsercode(Userid)
        lblusername.Text = _username
        txtpwd.Select()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Trim(txtpwd.Text) = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblpwd.Text)
            txtpwd.Select()
            Exit Sub
        End If

        If Trim(txtRepwd.Text) = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblrepwd.Text)
            txtRepwd.Select()
            Exit Sub
        End If

        ' Length counts the raw text, spaces included, so a 5-character entry is rejected and a
        ' 6-character one passes.
        If (txtpwd.Text.Length < 6 Or txtpwd.Text.Length > 20) And txtpwd.Text <> "" Then
            MessageBox.Show(getMessage("โปรดระบุรหัสผ่านในช่วง 6-20 ตัวอักษร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtpwd.Select()
            Exit Sub
        End If

        ' When the fields don't match, both are cleared so the user has to type the password twice
        ' again.
        If Trim(txtpwd.Text) <> Trim(txtRepwd.Text) Then
            MessageBox.Show(getMessage("โปรดระบุรหัสผ่านใหม่อีกครั้ง"))
            txtpwd.Text = ""
            txtRepwd.Text = ""
            txtpwd.Select()
            Exit Sub
        End If

        If SavePwd() Then
            MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ"))
            DialogResult = Windows.Forms.DialogResult.Retry
        Else
            MessageBox.Show(getMessage("บันทึกข้อมูลไม่สำเร็จ"))
            DialogResult = Windows.Forms.DialogResult.OK
        End If
     End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Function SavePwd() As Boolean
        Dim result As Boolean = True
        Dim strSQL As String
        Dim datetimes() As String

        ' The format string contains a single space, so the split gives two parts: the date digits
        ' in element 0 and the time digits in element 1.
        datetimes = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim db As New Database.DbExecute
        With db
            Dim conn As OracleConnection = Nothing
            If .OpenConn(conn) Then
                Dim Cmd As OracleCommand = db.Conn.CreateCommand
                ' Both statements share this transaction, so if the history insert fails, the
                ' password update is undone too.
                Dim ts As OracleTransaction = db.Conn.BeginTransaction
                Cmd.Transaction = ts
                Try
                    strSQL = "Update lib_ptuser set password = :password"
                    strSQL &= " where userid = :userid"

                    Cmd.Parameters.Clear()
                    ' The password column gets the value MD5.GetHast returns for the text as
                    ' typed.
                    Cmd.Parameters.Add(":password", MD5.GetHast(txtpwd.Text))
                    Cmd.Parameters.Add(":userid", Userid)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    strSQL = "insert into lib_ptuserhistory( actdate, acttime, officerid, ptactionid, userid)"
                    strSQL &= " values( :actdate, :acttime, :officerid, :ptactionid, :userid)"

                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(":actdate", datetimes(0))
                    Cmd.Parameters.Add(":acttime", datetimes(1))
                    Cmd.Parameters.Add(":officerid", PtMod.OfficerID)
                    ' The action id is stored as the text of the integer value of CHANGEUSERPWD.
                    Cmd.Parameters.Add(":ptactionid", CInt(PTUser.PTACTType.CHANGEUSERPWD).ToString)
                    Cmd.Parameters.Add(":userid", Userid)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    ts.Commit()

                Catch ex As Exception
                    ' Codes ending in 1 mean a statement failed; codes ending in 2 mean the
                    ' connection could not be opened.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formid, 1, "1") & vbNewLine & ex.Message, _
                                          "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    result = False
                    ts.Rollback()
                Finally
                    ' Runs after either the commit or the rollback, so the connection is closed on
                    ' both paths.
                    .CloseConn(Nothing)
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formid, 1, "2") & vbNewLine & .GetError, _
                        "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
                Return result
            End If
        End With
        Return result
    End Function

End Class
