Imports System.Net
Imports System.Net.Mail
Imports BelsaVik.Database

''' <summary>
''' Sends one e-mail through the library's SMTP server: the smtp and sendmailauth
''' ("port;authen;username;password;ssl;") of the signed-in location in lib_location, or, where
''' the location has none, the SMTP and SENDMAILAUTH rows of lib_parameter. mailto and attachments
''' may hold several addresses or files separated by ";" or ",". moduleid, userid, itemid and vdid
''' say what the mail is about, for the callers' own logs. Send returns False with errormsg set
''' when the mail could not be sent.
''' </summary>
Public Class SendMail
    Public mailto As String = ""
    Public mailfrom As String = ""
    Public mailsubject As String = ""
    Public mailbody As String = ""
    Public attachments As String = ""
    Public moduleid As String = ""
    Public userid As String = ""
    Public itemid As String = ""
    Public vdid As String = ""
    Public errormsg As String = ""

    Public Function Send(ByVal isBodyHtml As Boolean) As Boolean
        errormsg = ""
        Try
            Dim db As New DbExecute
            Dim smtp As String = "", auth As String = ""
            Dim dt As DataTable = db.GetRows("select smtp, sendmailauth from lib_location where locationid=:locationid", New SQLParam(":locationid", Library.LibConfig.LocationID))
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Rows(0)("smtp").ToString <> "" Then
                smtp = dt.Rows(0)("smtp").ToString
                auth = dt.Rows(0)("sendmailauth").ToString
            Else
                smtp = db.GetResult("select value from lib_parameter where upper(key)='SMTP'")
                auth = db.GetResult("select value from lib_parameter where upper(key)='SENDMAILAUTH'")
            End If
            If smtp = "" Then
                errormsg = "No SMTP server is set." & If(db.GetError <> "", " " & db.GetError, "")
                Return False
            End If
            ' port;authen;username;password;ssl; as UcSMTPsetting and cirfunc write it.
            Dim a() As String = (auth & ";;;;;").Split(";"c)
            Using message As New MailMessage()
                message.From = New MailAddress(mailfrom)
                For Each address As String In mailto.Split(";"c, ","c)
                    If address.Trim <> "" Then message.To.Add(address.Trim)
                Next
                message.Subject = mailsubject
                message.Body = mailbody
                message.IsBodyHtml = isBodyHtml
                message.SubjectEncoding = Text.Encoding.UTF8
                message.BodyEncoding = Text.Encoding.UTF8
                For Each file As String In attachments.Split(";"c, ","c)
                    If file.Trim <> "" Then message.Attachments.Add(New Attachment(file.Trim))
                Next
                Using client As New SmtpClient(smtp)
                    If a(0) <> "" Then client.Port = CInt(a(0))
                    If String.Equals(a(1), "True", StringComparison.OrdinalIgnoreCase) Then client.Credentials = New NetworkCredential(a(2), a(3))
                    client.EnableSsl = String.Equals(a(4), "True", StringComparison.OrdinalIgnoreCase)
                    client.Send(message)
                End Using
            End Using
            Return True
        Catch ex As Exception
            errormsg = ex.Message
            Return False
        End Try
    End Function
End Class
