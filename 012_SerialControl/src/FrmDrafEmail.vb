' Previews a claim email as HTML and sends it over SMTP. The constructor writes the first entry of
' the body list to a fixed HTML file and points the web browser at it. The Load handler reads mail
' settings from lib_parameter and the vendor's address and contact language from lib_acqvendor,
' then fills the sender, recipient and subject boxes. The Send button checks the boxes and calls
' SentMail, which sends that same body entry as HTML over SSL, logging in with the typed sender
' and password.
Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports System.Text
Imports System.Net.Mail
Public Class FrmDrafEmail
    Inherits BelsaVik._inheritForm
    Private Const formID As Integer = 78

    Private strSQL As String
    Private Comm As OracleCommand
    Private Dr As OracleDataReader

    ''' <summary>
    ''' Every instance of the form writes to this one path, so opening a new draft overwrites the
    ''' previous preview file.
    ''' </summary>
    Private EmailFile As String = My.Application.Info.DirectoryPath & "\SerialControl\" & "EmailExample.html"
    Private FileOpen As FileStream
    Private FileWrite As StreamWriter

    Private SmtpPort As String = ""
    Private ClaimTime As String = ""
    Private ClaimFrom As String = ""
    Private ClaimSMTP As String = ""

    Private FromEmail As String = ""
    Private ToEmail As String = ""
    Private ToCc As String = ""
    Private ToBcc As String = ""
    Private Body As ArrayList
    Private Subject As ArrayList

    Private Vdid As String
    Private ClaimListID As String
    Private ClaimHisID As String
    Private Holdingid As String
    Private Chkinlist As String

    Private ctlang As String

    ''' <summary>
    ''' Body must hold at least one item, because Body.Item(0) is read both for the preview file and
    ''' for the mail body.
    ''' </summary>
    Public Sub New(ByVal Vdid As String, ByVal Body As ArrayList, ByVal claimid As String, ByVal Hold As String, ByVal Chkinlist As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Body = Body
        ClaimListID = claimid
        Holdingid = Hold
        Me.Chkinlist = Chkinlist
        Me.Vdid = Vdid
        ' The file has to be written before the Url is set, so that the browser loads the current
        ' body rather than an older draft.
        WriteFile()
        WebBrowser1.Url = New System.Uri(EmailFile)

    End Sub

    Private Sub WriteFile()

        ' FileMode.Create truncates any existing file, and FileShare.Read lets other readers open
        ' it while it is being written.
        FileOpen = New System.IO.FileStream(EmailFile, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        FileWrite = New StreamWriter(FileOpen, System.Text.Encoding.UTF8)
        FileWrite.Write(Body.Item(0))
        FileWrite.Close()
        FileOpen.Close()

    End Sub

    Private Sub SentMail()
        ' If the body is empty, nothing is sent and no message is shown.
        If Body.Item(0).ToString <> "" Then

            Try
                Dim Mail As New MailMessage
                ' MailAddress raises FormatException for a malformed address, which is reported as a
                ' failed send.
                Mail.From = New MailAddress(Txtfrom.Text)
                Mail.To.Add(New MailAddress(TxtTo.Text))

                Mail.Bcc.Add(New MailAddress(ToBcc))
                Mail.Subject = TxtSubject.Text
                Mail.IsBodyHtml = True
                Mail.Body = Body.Item(0).ToString
                Mail.BodyEncoding = System.Text.Encoding.UTF8

                ' ClaimSMTP comes from the 'smtp' parameter read in the Load handler, so the host
                ' is whatever that row held, or an empty string if no such row exists.
                Dim Smtp As New SmtpClient(ClaimSMTP)
                ' The sender box also serves as the login user name, so the From address and the
                ' SMTP account are always the same.
                Smtp.Credentials = New System.Net.NetworkCredential(Txtfrom.Text, TextPassword.Text)
                Smtp.Port = CInt("587")
                Smtp.EnableSsl = True
                Smtp.Send(Mail)
                MessageBox.Show(getMessage("ส่งอีเมล์และบันทึกประวัติการส่งอีเมล์ทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))

            Catch ex As SmtpException
                ' SMTP failures and malformed addresses show the same retry message, and any other
                ' exception type is not caught here.
                MessageBox.Show(getMessage("ส่งอีเมล์ไม่สำเร็จ..กรุณาคลิก OK เพื่อทำการส่งใหม่อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
            Catch ex As FormatException
                MessageBox.Show(getMessage("ส่งอีเมล์ไม่สำเร็จ..กรุณาคลิก OK เพื่อทำการส่งใหม่อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Information))

            End Try

        End If
    End Sub

    Private Sub FrmDrafEmail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Database As New BelsaVik.Database.DbExecute()

        ' The keys are lowercased in SQL so that the Select Case below can compare them against
        ' lowercase literals.
        strSQL = "select lower(key) as key, value from lib_parameter "
        strSQL &= "where lower(key) in ('srlclaimtime','srlclaim','smtp','GmailAuth')"
        Database.OpenConn()
        Comm = New OracleCommand(strSQL, Database.Conn)
        Comm.ExecuteNonQuery()
        Dr = Comm.ExecuteReader()
        ' Each matching row overwrites its field, so a duplicated key keeps its last value, and a
        ' missing key leaves the field as an empty string.
        While Dr.Read
            Select Case CStr(Dr.Item("key"))
                Case "srlclaimtime"
                    ClaimTime = CStr(Dr.Item("value"))

                Case "srlclaim"
                    ClaimFrom = CStr(Dr.Item("value"))

                Case "smtp"
                    ClaimSMTP = CStr(Dr.Item("value"))

                Case "GmailAuth"
                    SmtpPort = CStr(Dr.Item("value"))

            End Select
        End While
        TxtMailSer.Text = "* Mail Server  " & ClaimSMTP & ""
        Database.CloseConn()

        strSQL = "select vdmail,vdcontactlang from lib_acqvendor where vdid=:vdid"
        Database.OpenConn()
        Comm = New OracleCommand(strSQL, Database.Conn)
        ' The vendor id is passed as the :vdid bind variable rather than joined into the SQL text.
        Comm.Parameters.Add(New OracleParameter("vdid", Vdid))
        Comm.ExecuteNonQuery()
        Dr = Comm.ExecuteReader()
        ' The last vendor row wins; a null vdmail or vdcontactlang reads as an empty string.
        While Dr.Read
            ToEmail = If(IsDBNull(Dr.Item("vdmail")), "", CStr(Dr.Item("vdmail")))

            ctlang = If(IsDBNull(Dr.Item("vdcontactlang")), "", CStr(Dr.Item("vdcontactlang")))

        End While
        Database.CloseConn()

        ToBcc = "claim.archive@mail.example"

        Txtfrom.Text = ClaimFrom
        TxtTo.Text = ToEmail
        ' Only the exact value "tha" selects the Thai subject; any other value, including an empty
        ' string, gets "Claim Journal".
        If ctlang = "tha" Then

            TxtSubject.Text = "สอบถามการส่งเอกสาร"

        Else

            TxtSubject.Text = "Claim Journal"

        End If

    End Sub

    Private Sub BtnSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSent.Click
        ' The checks run in order and stop at the first empty box, so only one warning appears per
        ' click.
        If Txtfrom.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุอีเมล์ผู้ส่ง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TextPassword.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุรหัสผ่านอีเมล์", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtTo.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุอีเมล์ผู้รับ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf TxtSubject.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุหัวเรื่อง", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        Else
            SentMail()
        End If


    End Sub

    Private Sub BtnPtdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPtdoc.Click
        ' The print preview shows the HTML file rendered from Body(0), not the contents of the
        ' text boxes.
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
