' Posts, edits, hides and shares short notes stored in Oracle tables. loadNotes fetches two sets
' of unexpired notes: the ones the user owns and the ones shared with the user's officer group. It
' caches them in dtNote and shows one UscNoteItem per row, and each item's edit and delete events
' call back into this control. Filter redraws the list from that cache without querying again. The
' save button inserts or updates depending on currentID, which EditNote sets, then rewrites the
' note's viewer rows from frmViewer and reloads.
Imports BelsaVik.Member
Imports Oracle.ManagedDataAccess.Client
Imports System.Globalization
Imports BelsaVik.Database

Public Class UscNote
    ''' <summary>
    ''' Scratch SQL text, overwritten by each method before it runs a statement.
    ''' </summary>
    Dim strSQL As String
    Dim db As BelsaVik.Database.DbExecute
    ''' <summary>
    ''' Rows from the last loadNotes; EditNote and Filter read only this cache, and a failed query
    ''' leaves it Nothing.
    ''' </summary>
    Dim dtNote As DataTable
    ''' <summary>
    ''' Empty means a new note is being composed; a note ID means btnAdd updates that note.
    ''' </summary>
    Dim currentID As String = ""
    ''' <summary>
    ''' Holds the viewer choices for the note being composed; it survives reopening the dialog and
    ''' is disposed after a save or when another note is loaded for editing.
    ''' </summary>
    Dim frmViewer As FrmNoteViewer

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub loadNotes()
        ' The combo is rebuilt below, so the old selection is restored by position, not by name,
        ' and only if that index still exists.
        Dim intPrev As Integer = cmbFilter.SelectedIndex
        cmbFilter.Items.Clear()
        cmbFilter.Items.Add("All")

        ' The first branch takes notes the user owns, and the second takes notes shared with the
        ' user's officer group through lib_noteview. Both keep only available=1 rows whose expiry
        ' is today or later. Expiry is compared as fixed-width Buddhist-era yyyyMMdd text, so 5
        ' March 2024 becomes 25670305 and text order matches date order.
        strSQL = "select * from ("
        strSQL &= "(select a.noteid, a.message, a.postdate, a.expiredate, a.privacy, c.fnamethai, c.lnamethai "
        strSQL &= "from lib_note a, lib_ptofficer b, lib_ptmember c "
        strSQL &= "where a.owner=b.officerid and b.memberid=c.memberid and a.owner=:owner and available=1 "
        strSQL &= "and expiredate>=(select to_char(systimestamp, 'yyyyMMdd', 'NLS_CALENDAR=''THAI BUDDHA''') from dual)) "
        strSQL &= "union "
        strSQL &= "(select c.noteid, c.message, c.postdate, c.expiredate, c.privacy, e.fnamethai, e.lnamethai "
        strSQL &= "from lib_ptofficer a, lib_noteview b, lib_note c, lib_ptofficer d, lib_ptmember e "
        strSQL &= "where a.offgrpid=b.viewer and b.noteid=c.noteid and c.owner=d.officerid and d.memberid=e.memberid and a.officerid=:viewer and available=1 "
        strSQL &= "and expiredate>=(select to_char(systimestamp, 'yyyyMMdd', 'NLS_CALENDAR=''THAI BUDDHA''') from dual)) "
        strSQL &= ") order by  postdate desc"

        db = New BelsaVik.Database.DbExecute
        dtNote = db.GetRows(strSQL, _
                            {New SQLParam(":viewer", Users.UserID, OracleDbType.Varchar2, 100), _
                             New SQLParam(":owner", Users.UserID, OracleDbType.Varchar2, 100)})
        ' Nothing means the query failed; the error is shown only if non-empty, and the items
        ' already on screen stay.
        If (dtNote Is Nothing) Then
            Dim StrError As String = db.GetError
            If (StrError <> "") Then
                MessageBox.Show(StrError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            Dim listNote As IEnumerable(Of DataRow)
            If (rdbAsc.Checked = True) Then
                ' The key is postdate as text, then noteid as a number, so same-day ties follow
                ' the numeric ID.
                listNote = From o In dtNote Order By o("postdate").ToString Descending, CDec(o("noteid")) Descending
            Else
                listNote = From o In dtNote Order By o("postdate").ToString Ascending, CDec(o("noteid")) Ascending
            End If
            Panel2.Controls.Clear()
            For Each nt As DataRow In listNote
                Dim uscNote As New UscNoteItem(nt("noteid").ToString)
                Panel2.Controls.Add(uscNote)
                uscNote.Dock = DockStyle.Top
                uscNote.AutoSize = True
                AddHandler uscNote.EditNote, AddressOf EditNote
                AddHandler uscNote.DeleteNote, AddressOf DeleteNote
                ' Owner names are first and last name joined by one space, the same string Filter
                ' compares with cmbFilter.Text.
                If cmbFilter.Items.Contains(nt("fnamethai").ToString & " " & nt("lnamethai").ToString) = False Then
                    cmbFilter.Items.Add(nt("fnamethai").ToString & " " & nt("lnamethai").ToString)
                End If
            Next
        End If

        If intPrev > -1 AndAlso intPrev < cmbFilter.Items.Count Then
            cmbFilter.SelectedIndex = intPrev
        Else
            cmbFilter.SelectedIndex = 0
        End If
    End Sub

    Private Sub EditNote(ByVal noteID As String)
        Dim note As DataRow = (From row As DataRow In dtNote Where row("noteid").ToString = noteID).FirstOrDefault
        txtNote.Text = note("message").ToString
        ' Privacy "0" means private; any other value is treated as public.
        If note("privacy").ToString = "0" Then
            rdbPrivate.Checked = True
        Else
            rdbPublic.Checked = True

        End If
        ' The th-TH culture's default calendar is Thai Buddhist, so the stored 25670305 loads as 5
        ' March 2024.
        dtpExpire.Value = Date.ParseExact(note("expiredate").ToString, "yyyyMMdd", New CultureInfo("th-TH"))
        ' Setting currentID switches btnAdd to its update path, and the pending viewer form is
        ' dropped because its choices belonged to the previous note.
        currentID = noteID
        btnAdd.Text = "Update note"
        If (frmViewer IsNot Nothing) Then frmViewer.Dispose()
        frmViewer = Nothing
    End Sub

    Private Sub DeleteNote(ByVal noteID As String)
        ' Notes are hidden, not removed: available=0 keeps them out of both branches of the
        ' loadNotes query, and their viewer rows stay in place.
        strSQL = "update lib_note set available=0 where noteid=:noteid"
        db = New BelsaVik.Database.DbExecute
        db.Execute(strSQL, {New SQLParam(":noteid", noteID, OracleDbType.Varchar2, 100)})
        Dim StrError As String = db.GetError
        If (StrError <> "") Then
            MessageBox.Show(StrError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' The list is reloaded whether or not the update reported an error.
        loadNotes()
    End Sub

    Private Sub Filter(ByVal keyword As String, ByVal owner As String, ByVal sort As System.Windows.Forms.SortOrder)
        ' With no cache or no rows, the display is left unchanged.
        If dtNote Is Nothing OrElse dtNote.Rows.Count = 0 Then
            Return
        Else
            Dim listNote As EnumerableRowCollection(Of DataRow) = dtNote.AsEnumerable()
            ' An empty keyword skips text matching; String.Contains is ordinal, so matching is
            ' case-sensitive.
            If keyword <> "" Then
                ' The keyword is matched as literal text.
                listNote = From o In listNote Where o("message").ToString.Contains(keyword)
            End If

            ' "All" is the first combo item added by loadNotes; any other text must equal "first
            ' last" exactly.
            If owner <> "All" Then
                listNote = From o In listNote Where o("fnamethai").ToString & " " & o("lnamethai").ToString = owner
            End If

            If sort = SortOrder.Ascending Then
                listNote = From o In listNote Order By o("postdate").ToString Descending, CDec(o("noteid")) Descending
            Else
                listNote = From o In listNote Order By o("postdate").ToString Ascending, CDec(o("noteid")) Ascending
            End If

            Panel2.Controls.Clear()

            For Each nt As DataRow In listNote
                Dim uscNote As New UscNoteItem(nt("noteid").ToString)
                Panel2.Controls.Add(uscNote)
                uscNote.Dock = DockStyle.Top
                AddHandler uscNote.EditNote, AddressOf EditNote
                AddHandler uscNote.DeleteNote, AddressOf DeleteNote
                If cmbFilter.Items.Contains(nt("fnamethai").ToString & " " & nt("lnamethai").ToString) = False Then
                    cmbFilter.Items.Add(nt("fnamethai").ToString & " " & nt("lnamethai").ToString)
                End If
            Next
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A blank or whitespace-only message saves nothing.
        If (txtNote.Text.Trim = "") Then Exit Sub

        db = New BelsaVik.Database.DbExecute
        Dim lstParam As SQLParam()
        If (currentID = "") Then
            strSQL = "insert into lib_note(noteid, message, owner, privacy, postdate, expiredate)"
            ' The new ID is max(noteid)+1 computed inside the insert, and RETURNING hands it back
            ' through the :noteid output parameter, whose input value is the empty currentID.
            strSQL &= "values((select nvl(max(noteid),0)+1 from lib_note), :message, :owner, :privacy, "
            strSQL &= "(select to_char(systimestamp, 'yyyyMMdd', 'NLS_CALENDAR=''THAI BUDDHA''') from dual), :expiredate) "
            strSQL &= "returning noteid into :noteid"
            ' Privacy is stored as "0" for private and "1" for public, and expiry as Buddhist-era
            ' yyyyMMdd text.
            lstParam = {New SQLParam(":message", txtNote.Text.Trim, OracleDbType.Varchar2, 100), _
                        New SQLParam(":owner", Users.UserID, OracleDbType.Varchar2, 100), _
                        New SQLParam(":privacy", If(rdbPrivate.Checked, 0, 1).ToString, OracleDbType.Varchar2, 100), _
                        New SQLParam(":expiredate", dtpExpire.Value.ToString("yyyyMMdd", New CultureInfo("th-TH")), OracleDbType.Varchar2, 100)}
            Dim getParam As Dictionary(Of String, String) = db.ExecuteReturn(strSQL, lstParam, _
                                          {New SQLParam(":noteid", currentID, OracleDbType.Varchar2, 100)})

            Dim StrError As String = db.GetError
            If (StrError <> "") Then
                MessageBox.Show(StrError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' On failure the form keeps its text, mode and viewer choices, so the save can be
                ' retried.
                Exit Sub
            End If
            ' The viewer rows below are keyed by this ID, so currentID must be set before they are
            ' written.
            currentID = getParam(":noteid")

        Else
            strSQL = "update lib_note set message=:message, privacy=:privacy, expiredate=:expiredate, "
            ' Only the update path stamps lastupdate; postdate keeps its original value.
            strSQL &= "lastupdate=(select to_char(systimestamp, 'yyyyMMdd', 'NLS_CALENDAR=''THAI BUDDHA''') from dual) "
            strSQL &= "where noteid=:noteid"
            lstParam = {New SQLParam(":message", txtNote.Text.Trim, OracleDbType.Varchar2, 100), _
                        New SQLParam(":privacy", If(rdbPrivate.Checked, 0, 1).ToString, OracleDbType.Varchar2, 100), _
                        New SQLParam(":expiredate", dtpExpire.Value.ToString("yyyyMMdd", New CultureInfo("th-TH")), OracleDbType.Varchar2, 100), _
                        New SQLParam(":noteid", currentID, OracleDbType.Varchar2, 100)}
            db.Execute(strSQL, lstParam)

            Dim StrError As String = db.GetError
            If (StrError <> "") Then
                MessageBox.Show(StrError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If

        ' The note's shares are rebuilt from scratch when viewers were chosen during this edit.
        ' Saving as private leaves the note with no viewer rows.
        If (rdbPrivate.Checked = True) OrElse (frmViewer IsNot Nothing AndAlso frmViewer.Viewers IsNot Nothing) Then
            strSQL = "delete lib_noteview where noteid=:noteid"
            db.Execute(strSQL, {New SQLParam(":noteid", currentID, OracleDbType.Varchar2, 100)})
        End If

        If (rdbPublic.Checked = True) AndAlso frmViewer IsNot Nothing AndAlso frmViewer.Viewers IsNot Nothing Then
            ' Each chosen viewer becomes one lib_noteview row, which loadNotes matches against the
            ' reader's officer group.
            For Each view In frmViewer.Viewers
                strSQL = "insert into lib_noteview(noteid, viewer) values(:noteid, :viewer)"
                db.Execute(strSQL, {New SQLParam(":noteid", currentID, OracleDbType.Varchar2, 100), _
                                    New SQLParam(":viewer", view, OracleDbType.Varchar2, 100)})
            Next
        End If

        ' Clearing currentID returns the form to new-note mode; the privacy choice and expiry date
        ' keep their current values.
        currentID = ""
        txtNote.Text = ""
        btnAdd.Text = "Fill note"
        If (frmViewer IsNot Nothing) Then frmViewer.Dispose()
        frmViewer = Nothing

        loadNotes()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The combo's current text is used as the owner filter.
        Filter(txtSearch.Text, cmbFilter.Text, If(rdbAsc.Checked, SortOrder.Ascending, SortOrder.Descending))
    End Sub

    Private Sub rdbPublic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPublic.Click
        If rdbPublic.Checked = True Then
            ' Choosing public opens the viewer dialog at once, through the link's handler called
            ' with no sender or event data.
            lnkPublic_LinkClicked(Nothing, Nothing)
        End If
    End Sub

    Private Sub lnkPublic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPublic.LinkClicked
        rdbPublic.Checked = True
        ' The dialog is created once per note being composed, so reopening it keeps earlier
        ' choices; it gets the current ID, which is empty for a new note.
        If (frmViewer Is Nothing) Then
            frmViewer = New FrmNoteViewer(currentID)
        End If
        frmViewer.ShowDialog()
    End Sub

End Class
