' Builds a circulation notification email from a template row in lib_sendmail, fills in patron and
' item details, sends it, and can log send outcomes to lib_sendmailresult. The constructor loads
' the template (subject, body plus footnote, sender) through GetMailMsg and copies the body into
' body_. Callers then set the public patron and item fields and call Send, which runs replaceBody
' on body_ before handing the message to the mail sender. The error from the last Send is exposed
' through errmsg, while database failures are shown in a message box with a code built from "03",
' FormID and a step number.
Imports Oracle.ManagedDataAccess.Client

Public Class CirMailMsg
    Const FormID = 27
    ''' <summary>
    ''' mailMsg holds the array from GetMailMsg: index 0 is the subject, 1 the body with footnote, 2
    ''' the sender; it is Nothing when the template query failed, which Send checks before use.
    ''' </summary>
    Dim mailid As String, mailMsg() As String
    Public attachment As String = ""
    Dim mailIncludeReceipt As Boolean
    Public Note As String = ""
    Dim errmsg_, body_ As String
    ReadOnly Property body() As String
        Get
            Return body_
        End Get
    End Property
    ReadOnly Property errmsg() As String
        Get
            Return errmsg_
        End Get
    End Property
    Sub New()

    End Sub
    ''' <summary>
    ''' If GetMailMsg returns Nothing, construction stops early, leaving body_ and LocationTel
    ''' unset, and Send then reports the missing template.
    ''' </summary>
    Sub New(ByVal ModuleID As String, ByVal MailID As String, Optional ByVal locationid As String = "1")
        mailid = MailID
        mailMsg = GetMailMsg(MailID, locationid)
        If IsNothing(mailMsg) Then
            Return
        End If
        body_ = mailMsg(1)
        LocationTel = CirUtil.GetLocationTel(locationid)
    End Sub
    Public Sub replaceBody()
        ' Note fills both the Memo and Note tokens, and Regex.Replace throws on a Nothing
        ' replacement, so Nothing is turned into an empty string first.
        If IsNothing(Note) Then
            Note = ""
        End If
        ' Any exception ends the substitutions silently, and Send mails whatever body_ holds at
        ' that point.
        Try
            ' With the "newmailparameter" part, only bracketed tokens such as [PatronName] are
            ' replaced, case-insensitively; otherwise bare words are matched anywhere in the text.
            If CirMod.IsContainPart("newmailparameter") Then
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[PatronHoldName\])", patronname, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[PatronName\])", patronname, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[ItemName\])", ItemName, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[getbookDate\])", expiredate, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[LocationTel\])", LocationTel, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[GetbookatLocationName\])", GetbookatLocationName, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[Memo\])", Note, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[Note\])", Note, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\<br\>)", vbCrLf)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\<tab\>)", vbTab)

                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[day\])", day, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[TIMES\])", times, Text.RegularExpressions.RegexOptions.IgnoreCase)
                ' Values are used as regex replacement text, so a "$" in a value such as ItemFine
                ' is read as a substitution rather than copied literally.
                body_ = Text.RegularExpressions.Regex.Replace(body_, "(\[ITEMFINE\])", ItemFine, Text.RegularExpressions.RegexOptions.IgnoreCase)
            Else
                ' Bare words also match inside other text and inside values inserted earlier, for
                ' example an ItemName of "Notebook" has its "Note" replaced by Note two lines
                ' later.
                body_ = Text.RegularExpressions.Regex.Replace(body_, "PatronHoldName", patronname, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "PatronName", patronname, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "ItemName", ItemName, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "getbookDate", expiredate, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "LocationTel", LocationTel, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "GetbookatLocationName", GetbookatLocationName, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "Memo", Note, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "Note", Note, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "<br>", vbCrLf)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "<tab>", vbTab)

                ' "day" runs after the other values are in place, so "Today" in the template or in
                ' an inserted value becomes "To" followed by day.
                body_ = Text.RegularExpressions.Regex.Replace(body_, "day", day, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "TIMES", times, Text.RegularExpressions.RegexOptions.IgnoreCase)
                body_ = Text.RegularExpressions.Regex.Replace(body_, "ItemFine", ItemFine, Text.RegularExpressions.RegexOptions.IgnoreCase)
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Records one send attempt with the server date and time and module "3"; every argument
    ''' defaults to an empty string, and failure is only shown to the user, not returned.
    ''' </summary>
    Public Shared Sub AddSendmailResult(Optional ByVal GetFlag As String = "", Optional ByVal GetItemID As String = "", Optional ByVal GetPatronID As String = "", Optional ByVal GetMessage As String = "")
        Dim sql As String
        ' The server time comes back as date and time separated by one space, so index 0 is stored
        ' as senddate and index 1 as sendtime.
        Dim myDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        sql = "insert into lib_sendmailresult (sendmailid, message, senddate,"
        sql += " sendtime, moduleid, itemid, userid, sendflag)"
        ' The new id is computed inside the insert as the current maximum plus one; nvl makes the
        ' first id 1 when the table is empty.
        sql += " values( (select nvl(max(SENDMailID),0) + 1 from LIB_SendMailResult), :message, :senddate,"
        sql += " :sendtime, :moduleid, :itemid, :userid, :sendflag)"
        Dim param() As BelsaVik.Database.SQLParam = New BelsaVik.Database.SQLParam() _
         {
             New BelsaVik.Database.SQLParam(":message", GetMessage, OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":senddate", myDate(0), OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":sendtime", myDate(1), OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":moduleid", "3", OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":itemid", GetItemID, OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":userid", GetPatronID, OracleDbType.Varchar2, 100),
             New BelsaVik.Database.SQLParam(":sendflag", GetFlag, OracleDbType.Varchar2, 100)
         }
        Dim mydb As New BelsaVik.Database.DbExecute
        mydb.Execute(sql, param)
        If mydb.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, 0) & vbCrLf & mydb.GetError)
        End If
    End Sub
    ''' <summary>
    ''' Returns a five-element array with only indices 0 to 2 filled; if no row matches, the array
    ''' still comes back with Nothing entries, so the constructor's Nothing check passes.
    ''' </summary>
    Public Shared Function GetMailMsg(ByVal MailID As String, ByVal locationid As String) As String()
        Dim Mail(4) As String
        Dim sql As String = "select * from lib_sendmail"
        sql += " where mailid= :mailid "
        Dim dt As DataTable
        Dim theParam As New List(Of BelsaVik.Database.SQLParam)
        theParam.Add(New BelsaVik.Database.SQLParam(":mailid", MailID, OracleDbType.Varchar2, 100))
        ' When the CirPartMailLocation parameter is on, templates are kept per location and the
        ' query is narrowed to locationid, which the constructor defaults to "1".
        If BelsaVik.Parameters.getParamBool("CirPartMailLocation") Then
            sql += " and locationid= :locationid "
            theParam.Add(New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
        End If
        Dim mydb As New BelsaVik.Database.DbExecute
        dt = mydb.GetRows(sql, theParam.ToArray)
        If mydb.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, 0) & vbCrLf & mydb.GetError)
            Return Nothing
        End If
        ' Only the first matching row is used, and footnote is appended directly after body with
        ' no separator.
        If dt.Rows.Count > 0 Then
            Mail(0) = dt.Rows(0)("subject").ToString
            Mail(1) = dt.Rows(0)("body").ToString & dt.Rows(0)("footnote").ToString
            Mail(2) = dt.Rows(0)("mailfrom").ToString
        End If
        Return Mail
    End Function
    ''' <summary>
    ''' These fields supply the values for replaceBody; any left at their empty default turn their
    ''' token into empty text.
    ''' </summary>
    Public PatronMail As String = ""
    Public patronname As String = ""
    Public Patronid As String = ""
    Public ItemName As String = ""
    Public ItemFine As String = ""
    Public Itemid As String = ""
    Public expiredate As String = ""
    ''' <summary>
    ''' Filled by the constructor from the location's telephone, but Friend so code in the same
    ''' assembly can overwrite it before Send.
    ''' </summary>
    Friend LocationTel As String = ""
    Public GetbookatLocationName As String = ""
    Public day As String = ""
    Public times As String = ""
    ''' <summary>
    ''' Returns False with errmsg set when the template failed to load or the mailer fails; errmsg
    ''' is cleared at the start of each call.
    ''' </summary>
    Public Function Send() As Boolean
        errmsg_ = ""
        If IsNothing(mailMsg) Then
            errmsg_ = "Mail template not loaded."
            Return False
        End If
        replaceBody()
        Dim mailer As New BelsaVik.SendMail
        mailer.mailto = PatronMail
        mailer.mailsubject = mailMsg(0)
        mailer.mailbody = body
        mailer.mailfrom = mailMsg(2)
        mailer.itemid = Itemid
        mailer.userid = Patronid
        mailer.moduleid = "03"
        ' A blank or whitespace-only attachment is left off the message.
        If attachment.Trim <> "" Then
            mailer.attachments = attachment
        End If
        If mailer.Send(False) Then
            Return True
        Else
            errmsg_ = mailer.errormsg
            Return False
        End If

    End Function
End Class
