' Shows one note as a card. The constructor loads the note with a parameterized query and fills
' the labels, and a background worker builds the author picture URL that is then shown in the
' browser control. The Edit and Delete links only raise events carrying the stored note id, so the
' hosting form does the actual work. Public notes get a link that lists view counts per officer
' group. The size handlers keep the control's height matched to its layout panel and to the note
' text.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

<System.ComponentModel.ToolboxItem(False)>
Public Class UscNoteItem
    ''' <summary>
    ''' Set once in the constructor and reused by both events and by the view-count query.
    ''' </summary>
    Dim _noteID As String
    ''' <summary>
    ''' strSQL and db are shared by getNoteInfo and lnkSee_LinkClicked, and each call overwrites
    ''' them.
    ''' </summary>
    Dim strSQL As String
    Dim db As DbExecute
    Public Event EditNote(ByVal noteID As String)
    Public Event DeleteNote(ByVal noteID As String)
    ''' <summary>
    ''' The data loads right away, so the control is filled, or left at its designer defaults on
    ''' failure, before the host adds it.
    ''' </summary>
    Public Sub New(ByVal noteID As String)
        InitializeComponent()
        _noteID = noteID
        getNoteInfo(noteID)
    End Sub

    Private Sub getNoteInfo(ByVal noteID As String)
        strSQL = "select message, postdate, privacy, owner, fnamethai, lnamethai, picpath "
        strSQL &= "from lib_note a, lib_ptofficer c, lib_ptmember d "
        strSQL &= "where a.owner=c.officerid and c.memberid=d.memberid and noteid=:noteid "

        db = New DbExecute

        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":noteid", noteID, OracleDbType.Varchar2, 100))
        ' GetRows returns Nothing on failure. The error text is shown only if it is non-empty.
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        ' When no row matches, the labels stay untouched and no picture load starts.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = dt.Rows(0)
        ' The worker gets only picpath. Its completion handler runs back on the starting thread,
        ' so it can update wbsUser.
        BackgroundWorker1.RunWorkerAsync(dr("picpath").ToString)
        lblOfficer.Text = dr("fnamethai").ToString & " " & dr("lnamethai").ToString
        ' postdate is yyyyMMdd text parsed with th-TH, whose default calendar is Thai Buddhist, so
        ' the year is read in that era. The output then uses the current culture.
        lblPostDate.Text = Date.ParseExact(dr("postdate").ToString, "yyyyMMdd", New System.Globalization.CultureInfo("th-TH")).ToString("dd MMMM yyyy")
        rtbNote.Text = dr("message").ToString

        ' Only the exact value "0" is private. Any other value, even an empty one, counts as
        ' public and shows lnkSee.
        If dr("privacy").ToString = "0" Then
            lblPrivacy.Text = "Private"
            lblPrivacy.ForeColor = Color.Goldenrod
            lnkSee.Visible = False
        Else
            lblPrivacy.Text = "Public"
            lblPrivacy.ForeColor = Color.ForestGreen
            lnkSee.Visible = True
        End If

        ' Edit and delete appear only when the note owner equals the logged-in UserID.
        If dr("owner").ToString = Member.Users.UserID Then
            lnkEdit.Visible = True
            lnkDelete.Visible = True
        Else
            lnkEdit.Visible = False
            lnkDelete.Visible = False
        End If
    End Sub

    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint
        Dim rect = TableLayoutPanel1.ClientRectangle
        ' One pixel is subtracted so the right and bottom edges stay visible. A 200x50 area draws
        ' a border up to x=199 and y=49.
        e.Graphics.DrawRectangle(Pens.Gainsboro, New Rectangle(0, 0, rect.Width - 1, rect.Height - 1))
    End Sub

    Private Sub TableLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanel1.SizeChanged
        ' A panel 120 high with top and bottom padding of 3 gives a control height of 126.
        Height = TableLayoutPanel1.Height + Padding.Top + Padding.Bottom
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim strUrlSQL As String = "select download from lib_fileurl where groupname='Member' "
        Dim dbUrl As New DbExecute
        Dim strURL As String = dbUrl.GetResult(strUrlSQL)
        ' Appending the current ticks makes each request URL unique, so a cached picture is not
        ' reused.
        strURL &= "/" & e.Argument & "?r=" & Now.Ticks.ToString
        ' Spaces become %20 so the local path works in the URL passed as strPath(1).
        Dim strAddress As String = My.Application.Info.DirectoryPath.Replace(" ", "%20") & "/HeaderMyAccount.png"
        e.Result = {strURL, strAddress}
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim strPath() As String = e.Result
        Dim objImgbrw As New ImageOnBrowser
        objImgbrw.NavigateUrl(wbsUser, strPath(0), False, "", strPath(1))
    End Sub

    Private Sub lnkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        ' The event is raised only on Yes, and the control deletes nothing itself.
        If MessageBox.Show("คุณต้องการลบข้อความใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RaiseEvent DeleteNote(_noteID)
        End If
    End Sub
    Private Sub lnkEdit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked
        RaiseEvent EditNote(_noteID)
    End Sub
    Private Sub lnkSee_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSee.LinkClicked
        ' Counts the viewer rows of this note per officer group name, sorted by name.
        strSQL = "select offgrpname, count(offgrpname) amount from lib_noteview a, lib_ptofficergroup b, lib_ptofficer c "
        strSQL &= "where a.viewer=b.offgrpid and b.offgrpid=c.offgrpid and noteid=:noteid group by offgrpname order by offgrpname"

        db = New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":noteid", _noteID, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        Dim txt = From o In dt.AsEnumerable Select o("offgrpname").ToString & " (" & o("amount").ToString & ")"
        ' An empty result shows no message at all.
        If txt.Count > 0 Then
            MessageBox.Show(String.Join(vbNewLine, txt.ToArray), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub rtbNote_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles rtbNote.LinkClicked
        Dim linkUri As Uri = Nothing
        ' Only absolute http, https, ftp and mailto links are opened. Anything else is ignored.
        If Not Uri.TryCreate(e.LinkText, UriKind.Absolute, linkUri) Then Exit Sub
        If linkUri.Scheme <> Uri.UriSchemeHttp AndAlso linkUri.Scheme <> Uri.UriSchemeHttps AndAlso
           linkUri.Scheme <> Uri.UriSchemeFtp AndAlso linkUri.Scheme <> Uri.UriSchemeMailto Then Exit Sub
        System.Diagnostics.Process.Start(linkUri.AbsoluteUri)
    End Sub

    Private Sub UscNoteItem_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
        ' The text is measured with word wrap at the current width and unlimited height, so the
        ' box grows to fit the whole note.
        Dim size As Size = TextRenderer.MeasureText(rtbNote.Text, rtbNote.Font,
                                New Size(rtbNote.Width, Integer.MaxValue), flags)
        rtbNote.Height = size.Height
    End Sub
End Class
