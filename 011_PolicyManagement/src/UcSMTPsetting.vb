' Edits the SMTP settings used to send mail, either the general ones or those for one location.
' The chosen constructor sets the starting values: the general ones come from stored parameters,
' and a location's come from a database row. The shared locationid field later picks which
' updateSMTPsetting overload saves the form. A test button sends a real message with whatever is
' currently in the controls, so settings can be tried before they are saved.
Imports System.Text.RegularExpressions
Imports BelsaVik.Database
Imports BelsaVik.Parameters
Public Class UcSMTPsetting

    Private Const FormID As Integer = 161
    ''' <summary>
    ''' An empty string here means general settings. It is set only by the second constructor and
    ''' decides which save overload btnSave_Click calls.
    ''' </summary>
    Private locationid As String = ""
    Private smtp As String
    Private port As String
    Private authen As Boolean
    Private username As String
    Private password As String
    Private ssl As Boolean

    Public Sub New()
        InitializeComponent()
        load_default()
    End Sub

    Public Sub New(ByVal _locationid As String)
        InitializeComponent()
        locationid = _locationid
        load_data(_locationid)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtsmtp.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ SMTP")
            txtsmtp.Focus()
        ElseIf txtport.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Port")
            txtport.Focus()
        ElseIf txtusername.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Username")
            txtusername.Focus()
        ElseIf chkauthen.Checked And txtpwd.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Password")
            txtpwd.Focus()
        Else
            ' Saving does not check the username against the email pattern that the test button
            ' enforces.
            If locationid = "" Then
                If updateSMTPsetting(txtsmtp.Text.Trim, txtport.Text.Trim, chkauthen.Checked, chkssl.Checked, txtusername.Text.Trim, txtpwd.Text.Trim) Then
                    MessageBox.Show("บันทึกข้อมูลสำเร็จ")
                Else
                    MessageBox.Show("บันทึกข้อมูลไม่สำเร็จ")
                End If
            Else
                If updateSMTPsetting(locationid, txtsmtp.Text.Trim, txtport.Text.Trim, chkauthen.Checked, chkssl.Checked, txtusername.Text.Trim, txtpwd.Text.Trim) Then
                    MessageBox.Show("บันทึกข้อมูลสำเร็จ")
                Else
                    MessageBox.Show("บันทึกข้อมูลไม่สำเร็จ")
                End If
            End If

        End If
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim IsValid As Regex = New Regex("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")

        If txtsmtp.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ SMTP")
            txtsmtp.Focus()
        ElseIf txtport.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Port")
            txtport.Focus()
        ElseIf txtusername.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Username")
            txtusername.Focus()
        ElseIf Not IsValid.IsMatch(txtusername.Text.Trim) Then
            MessageBox.Show("กรุณาระบุ username ให้อยู่ในรูปแบบอีเมล์")
            txtusername.Select()
        ElseIf chkauthen.Checked And txtpwd.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุ Password")
            txtpwd.Focus()
        Else
            If txtsendto.Text.Trim = "" Then
                MessageBox.Show("กรุณาระบุ Send to")
                txtsendto.Focus()
            Else
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Me.btnTest.Enabled = False
                    ' Lets the wait cursor and the disabled button repaint before the blocking
                    ' Send call.
                    Application.DoEvents()

                    ' The constructor takes the sender and then a first recipient, so the test
                    ' message also goes to the username address as well as to txtsendto.
                    Using message As New System.Net.Mail.MailMessage(New System.Net.Mail.MailAddress(txtusername.Text), New System.Net.Mail.MailAddress(txtusername.Text))
                    Dim client As System.Net.Mail.SmtpClient

                    With message
                        .Subject = "ทดสอบการส่งอีเมล"
                        .Body = "ทดสอบการส่งอีเมล"
                        .IsBodyHtml = False
                        .To.Add(txtsendto.Text)
                    End With

                    client = New System.Net.Mail.SmtpClient(txtsmtp.Text.Trim)
                    Using client
                    ' CInt throws on a port that is not a number. The Catch below then reports it
                    ' as a failed send.
                    client.Port = CInt(txtport.Text.Trim)
                    If chkauthen.Checked Then
                        client.Credentials = New System.Net.NetworkCredential(txtusername.Text.Trim, txtpwd.Text.Trim)
                    End If
                    If chkssl.Checked Then
                        client.EnableSsl = True
                    Else
                        client.EnableSsl = False
                    End If
                    client.Send(message)
                    End Using
                    End Using

                    Me.Cursor = Cursors.Default
                    MessageBox.Show("ส่งอีเมลสำเร็จ")
                Catch ex As Exception
                    MessageBox.Show("ส่งอีเมลไม่สำเร็จ เนื่องจาก" & ex.Message.ToString)
                Finally
                    ' Runs after success or failure alike, so the button is always enabled again
                    ' and the cursor restored.
                    Me.Cursor = Cursors.Default
                    Me.btnTest.Enabled = True
                    Application.DoEvents()
                End Try

            End If
        End If
    End Sub

    '//load data
    Public Sub load_data(ByVal locationid As String)
        Try

            Dim DbExec As New DbExecute
            Dim SQLParams() As SQLParam = Nothing
            ' The same SQLParams array is handed to getSMTPsetting and then to GetRows, so the
            ' query text and its parameters travel together.
            Dim dt As DataTable = DbExec.GetRows(getSMTPsetting(locationid, SQLParams), SQLParams)

            ' Nothing with an error text means the query failed. Nothing without an error, or an
            ' empty table, leaves every control unchanged.
            If dt Is Nothing Then
                If DbExec.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ElseIf dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    txtsmtp.Text = .Item("smtp").ToString
                    txtport.Text = .Item("port").ToString
                    ' The empty check comes first because CBool throws on an empty string. A
                    ' database null reads as empty and so leaves the box unchecked.
                    If .Item("authen").ToString <> "" AndAlso CBool(.Item("authen").ToString) Then chkauthen.Checked = True Else chkauthen.Checked = False
                    txtusername.Text = .Item("username").ToString
                    txtpwd.Text = .Item("pwd").ToString
                    If .Item("ssl").ToString <> "" AndAlso CBool(.Item("ssl").ToString) Then chkssl.Checked = True Else chkssl.Checked = False
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub load_default()
        ' This read sits outside the Try, so any exception it raises goes to the caller instead of
        ' the warning box.
        smtp = getParam("SMTP")
        Dim auth As String = getParam("SendmailAuth")
        Try
            Dim setting() As String = auth.Split(";"c)
            txtsmtp.Text = smtp
            txtport.Text = setting(0)
            If CBool(setting(1)) = True Then chkauthen.Checked = True Else chkauthen.Checked = False
            txtusername.Text = setting(2)
            txtpwd.Text = setting(3)
            If CBool(setting(4)) = True Then chkssl.Checked = True Else chkssl.Checked = False
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
