' Lists card templates grouped by card type and lets the user add, edit, copy, delete, rename or
' mark one as its type's default. Every action ends by calling loadTemplate, which re-queries the
' database, rebuilds the list view and blanks the detail panel, so the screen always reflects
' stored data after a change. Each list item carries hidden sub-items (card id, type name, last
' update, default flag, type id) that the action methods and the selection handler read back
' instead of re-querying. Database writes go through one transaction per action, and delete and
' rename also log a history row in that same transaction.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Dates

Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOCardTemplate
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 45

#Region "Class variables"
    ''' <summary>
    ''' Shared scratch buffer for SQL text; every method assigns it fresh before use, so no value
    ''' carries over between calls.
    ''' </summary>
    Dim strSQL As String = ""
#End Region

    ''' <summary>
    ''' Overrides the inherited Refresh so a refresh request reloads the template list from the
    ''' database rather than only repainting the form.
    ''' </summary>
    Public Overrides Sub Refresh()
        loadTemplate()
    End Sub

    ''' <summary>
    ''' Builds the list from one query: templates joined to their card type, with the latest history
    ''' timestamp per template taken from a left join, so templates with no history still appear
    ''' with an empty last-update value.
    ''' </summary>
    Private Sub loadTemplate()

        ' actdate and acttime are concatenated before MAX, so the latest entry wins by comparing
        ' the combined string; the first 8 characters are the date part that the selection handler
        ' splits off.
        Dim strSQLPGKEng As String = "select a.cardid, a.cardname, b.pttypenameeng pttypename, a.createdate, a.isdefault, a.cardtypeid, max(c.actdate||c.acttime) lastupdate "
        strSQLPGKEng &= "from lib_ptcardtemplate a "
        strSQLPGKEng &= "join lib_pttype b on a.cardtypeid=b.pttypeid "
        strSQLPGKEng &= "left join lib_ptcardhistory c on a.cardid=c.cardid "
        strSQLPGKEng &= "group by a.cardid, a.cardname, b.pttypenameeng, a.createdate, a.isdefault, a.cardtypeid "
        strSQLPGKEng &= "order by b.pttypenameeng, a.isdefault desc, a.cardname"

        Dim strSQLPGKThai As String = "select a.cardid, a.cardname, b.pttypenamethai pttypename, a.createdate, a.isdefault, a.cardtypeid, max(c.actdate||c.acttime) lastupdate "
        strSQLPGKThai &= "from lib_ptcardtemplate a "
        strSQLPGKThai &= "join lib_pttype b on a.cardtypeid=b.pttypeid "
        strSQLPGKThai &= "left join lib_ptcardhistory c on a.cardid=c.cardid "
        strSQLPGKThai &= "group by a.cardid, a.cardname, b.pttypenamethai, a.createdate, a.isdefault, a.cardtypeid "
        strSQLPGKThai &= "order by b.pttypenamethai, a.isdefault desc, a.cardname"

        ' Only the culture "en" selects the English type-name column; any other culture falls to
        ' the Thai query. Both queries order by the same type-name column they display, which the
        ' grouping loop below depends on.
        Select Case LocalSettings.Default.SysCulture.ToString()
            Case "en"
                strSQL = strSQLPGKEng
            Case Else
                strSQL = strSQLPGKThai
        End Select

        Dim db As New DbExecute
        Dim adt As DataTable = db.GetRows(strSQL)

        ' A Nothing result means the query failed; the list is left as it was, and a message
        ' appears only if DbExecute reported error text.
        If adt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Exit Sub
        End If

        lvwTemplate.Items.Clear()
        Try
            ' Rows arrive sorted by type name, so a new group is started only when the header
            ' changes; all consecutive rows of one type share one ListViewGroup.
            Dim group As ListViewGroup = Nothing
            For Each adr As DataRow In adt.Rows
                If group Is Nothing OrElse group.Header <> adr("pttypename").ToString() Then
                    group = New ListViewGroup(adr("pttypename").ToString())
                    lvwTemplate.Groups.Add(group)
                End If

                ' The image index comes from the default flag: "0" gives image 0 and any other
                ' value gives image 1. Sub-item order matters, because other methods read by
                ' index: 1 create date, 2 card id, 3 type name, 4 last update, 5 default flag, 6
                ' type id.
                Dim lvi As New ListViewItem(adr("cardname").ToString(), If(adr("isdefault").ToString() = "0", 0, 1))
                lvi.SubItems.Add(BelsaVik.Dates.DateTime.to_ShortDate(adr("createdate").ToString()))
                lvi.SubItems.Add(adr("cardid").ToString())
                lvi.SubItems.Add(adr("pttypename").ToString())
                lvi.SubItems.Add(adr("lastupdate").ToString())
                lvi.SubItems.Add(adr("isdefault").ToString())
                lvi.SubItems.Add(adr("cardtypeid").ToString())
                lvi.Group = group
                lvwTemplate.Items.Add(lvi)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Clears the detail panel because the rebuilt list has no selection, so the previous
        ' preview would otherwise stay on screen.
        lblName.Text = "   "
        lblType.Text = "   "
        lblCreate.Text = "__/__/____"
        lblUpdate.Text = "__/__/____"
        PictureBox1.Image = Nothing

    End Sub

    ''' <summary>
    ''' The dialog is modal, and the list is reloaded after it closes whether or not anything was
    ''' saved.
    ''' </summary>
    Private Sub newTemplate()
        Dim form As New FrmCardTemplate
        form.ShowDialog()

        loadTemplate()
    End Sub

    Private Sub editTemplate()
        ' Sub-item 2 holds the card id; callers check first that an item is selected.
        Dim form As New FrmCardTemplate(lvwTemplate.SelectedItems(0).SubItems(2).Text, OpenMode.Edit_Record)
        form.ShowDialog()

        loadTemplate()
    End Sub

    Private Sub deleteTemplate()
        Dim lvi As ListViewItem = lvwTemplate.SelectedItems(0)
        ' If the user answers No, nothing is touched; otherwise the delete and its history entry
        ' run in one transaction.
        If MessageBox.Show(getMessage("ท่านต้องการลบ template ""{0}"" ใช่หรือไม่", lvi.SubItems(0).Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The server time string is split on its single space into a date part (index 0) and a
        ' time part (index 1), stored in separate history columns.
        Dim actdtm() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim db As New DbExecute
        With db
            If .OpenConn(Nothing) Then
                Dim oraCmd As OracleCommand = db.Conn.CreateCommand
                Dim oraTran As OracleTransaction = db.Conn.BeginTransaction
                oraCmd.Transaction = oraTran
                Try

                    ' The card id is taken from sub-item 2 of the item captured before the
                    ' confirmation box.
                    strSQL = "delete from lib_ptcardtemplate where cardid = :cardid"
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":cardid", lvi.SubItems(2).Text)
                    oraCmd.CommandText = strSQL
                    oraCmd.ExecuteNonQuery()

                    ' The history row is written in the same transaction as the delete, so a
                    ' failure in either statement rolls back both.
                    strSQL = "insert into lib_ptcardhistory(officerid, cardid, cardactionid, actdate, acttime) "
                    strSQL &= "values( :officerid, :cardid, :cardactionid, :actdate, :acttime)"
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":officerid", Users.UserID)
                    oraCmd.Parameters.Add(":cardid", lvi.SubItems(2).Text)
                    oraCmd.Parameters.Add(":cardactionid", "3")
                    oraCmd.Parameters.Add(":actdate", actdtm(0))
                    oraCmd.Parameters.Add(":acttime", actdtm(1))
                    oraCmd.CommandText = strSQL
                    oraCmd.ExecuteNonQuery()

                    oraTran.Commit()
                    .CloseConn()

                    ' Reloads only after a successful commit; after a rollback the list still
                    ' shows the template that was not deleted.
                    loadTemplate()
                Catch ex As Exception
                    oraTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    .CloseConn()
                End Try
            Else
                Dim errMsg As String = .GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 4, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End With

        lvi = Nothing
    End Sub

    Private Sub copyTemplate()
        ' Opens the editor in copy mode on the selected template's card id, then reloads so the
        ' new copy appears.
        Dim form As New FrmCardTemplate(lvwTemplate.SelectedItems(0).SubItems(2).Text, OpenMode.Copy_Record)
        form.ShowDialog()

        loadTemplate()
    End Sub

    Private Sub defaultTemplate()
        Dim lvi As ListViewItem = lvwTemplate.SelectedItems(0)
        ' Sub-item 5 is the default flag; a template that is already the default needs no update.
        If lvi.SubItems(5).Text = "1" Then Exit Sub

        Dim db As New DbExecute
        With db
            If .OpenConn(Nothing) Then
                Dim oraCmd As OracleCommand = db.Conn.CreateCommand
                Dim oraTran As OracleTransaction = db.Conn.BeginTransaction
                oraCmd.Transaction = oraTran

                Try
                    ' The first statement clears the flag on every template of the same card type
                    ' (sub-item 6), and the second sets it on the selected card. This order leaves
                    ' exactly one default within the type; reversed, the second statement would
                    ' clear the flag it had just set.
                    strSQL = "update lib_ptcardtemplate set isdefault = :isdefault"
                    strSQL &= " where cardtypeid = :cardtypeid"
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":isdefault", "0")
                    oraCmd.Parameters.Add(":cardtypeid", lvi.SubItems(6).Text)
                    oraCmd.CommandText = strSQL
                    oraCmd.ExecuteNonQuery()

                    strSQL = "update lib_ptcardtemplate set isdefault = :isdefault"
                    strSQL &= " where cardid = :cardid"
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":isdefault", "1")
                    oraCmd.Parameters.Add(":cardid", lvi.SubItems(2).Text)
                    oraCmd.CommandText = strSQL
                    oraCmd.ExecuteNonQuery()

                    ' Both updates commit together, so the type is never left with no default or
                    ' with two defaults.
                    oraTran.Commit()
                    .CloseConn()

                    loadTemplate()
                Catch ex As Exception
                    oraTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    .CloseConn()
                End Try
            Else
                Dim errMsg As String = .GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End With

        lvi = Nothing
    End Sub

    Private Sub renameTemplate()
        Dim lvi As ListViewItem = lvwTemplate.SelectedItems(0)
        ' InputBox is pre-filled with the current name; cancelling or clearing the box returns an
        ' empty string, which leaves without any change.
        Dim cardname As String = InputBox(getMessage("ชื่อ template เดิม : ""{0}"" vbCrLf vbCrLf vbCrLf vbCrLf กรุณากรอกชื่อ template ใหม่", lvi.SubItems(0).Text), "ชื่อ Template", lvi.SubItems(0).Text)
        If cardname = "" Then Exit Sub

        ' Checks for duplicates without regard to case by comparing upper-cased names, and
        ' excludes the card being renamed, so keeping the same name with different case passes the
        ' check.
        strSQL = "select nvl(count(cardname), 0) from lib_ptcardtemplate "
        strSQL &= "where upper(cardname) = :cardname and cardid <> :cardid"

        Dim db As New DbExecute
        Dim result As String = db.GetResult(strSQL, New SQLParam(":cardname", cardname.ToUpper, OracleDbType.Varchar2, cardname.ToUpper.Length), New SQLParam(":cardid", lvi.SubItems(2).Text, OracleDbType.Varchar2, 100))
        ' An empty result means the count query itself failed, and DbExecute's error text is
        ' shown; a nonzero count means another template already uses the name.
        If result = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf result > "0" Then
            MessageBox.Show(getMessage("ชื่อ template ""{0}"" มีอยู่แล้วไม่สามารถซ้ำได้", cardname), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim actdtm() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
            With db
                If .OpenConn(Nothing) Then
                    Dim oraCmd As OracleCommand = db.Conn.CreateCommand
                    Dim oraTran As OracleTransaction = db.Conn.BeginTransaction
                    oraCmd.Transaction = oraTran
                    Try
                        ' The name is stored as typed, not upper-cased; only the duplicate check
                        ' uses upper case.
                        strSQL = "update lib_ptcardtemplate set cardname = :cardname"
                        strSQL &= " where cardid = :cardid"
                        oraCmd.Parameters.Clear()
                        oraCmd.Parameters.Add(":cardname", cardname)
                        oraCmd.Parameters.Add(":cardid", lvi.SubItems(2).Text)
                        oraCmd.CommandText = strSQL
                        oraCmd.ExecuteNonQuery()

                        strSQL = "insert into lib_ptcardhistory(officerid, cardid, cardactionid, actdate, acttime)"
                        strSQL &= " values( :officerid, :cardid, :cardactionid, :actdate, :acttime)"
                        oraCmd.Parameters.Clear()
                        oraCmd.Parameters.Add(":officerid", Users.UserID)
                        oraCmd.Parameters.Add(":cardid", lvi.SubItems(2).Text)
                        oraCmd.Parameters.Add(":cardactionid", "4")
                        oraCmd.Parameters.Add(":actdate", actdtm(0))
                        oraCmd.Parameters.Add(":acttime", actdtm(1))
                        oraCmd.CommandText = strSQL
                        oraCmd.ExecuteNonQuery()

                        oraTran.Commit()
                        .CloseConn()

                        loadTemplate()
                    Catch ex As Exception
                        oraTran.Rollback()
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Finally
                        .CloseConn()
                    End Try
                Else
                    Dim errMsg As String = .GetError
                    If errMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "2") & vbCrLf & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End With
        End If

        lvi = Nothing
    End Sub

#Region "Control events"
    ''' <summary>
    ''' Resets the panel first so that deselecting (which also raises this event) leaves the
    ''' placeholders showing.
    ''' </summary>
    Private Sub lvwTemplate_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwTemplate.ItemSelectionChanged
        lblName.Text = "   "
        lblType.Text = "   "
        lblCreate.Text = "__/__/____"
        lblUpdate.Text = "__/__/____"
        PictureBox1.Image = Nothing

        Try
            ' ItemSelectionChanged fires for both deselecting and selecting; returning here on an
            ' empty selection leaves the placeholders just set.
            If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

            Dim lvi As ListViewItem = lvwTemplate.SelectedItems(0)
            lblName.Text = lvi.Text

            If lvi.SubItems(3).Text <> "" Then
                lblType.Text = lvi.SubItems(3).Text
            End If

            If lvi.SubItems(1).Text <> "" Then
                lblCreate.Text = lvi.SubItems(1).Text
            End If

            ' Sub-item 4 is the concatenated history timestamp; characters 0 to 7 are formatted as
            ' the date and the remainder as the time. When a template has no history the text is
            ' empty and the placeholder stays.
            If lvi.SubItems(4).Text <> "" Then
                lblUpdate.Text = BelsaVik.Dates.DateTime.to_ShortDate(lvi.SubItems(4).Text.Substring(0, 8)) & " " & BelsaVik.Dates.DateTime.to_LongTime(lvi.SubItems(4).Text.Substring(8))
            End If

            ' The template layout text is not kept in the list, so it is fetched on each
            ' selection.
            strSQL = "select template from lib_ptcardtemplate where cardid = :cardid"

            Dim db As New DbExecute
            Dim result As String = db.GetResult(strSQL, New SQLParam(":cardid", lvi.SubItems(2).Text, OracleDbType.Varchar2, 100))
            If result <> "" Then
                Try
                    ' Renders a preview by loading the stored layout into an off-screen cardPanel
                    ' in preview mode and drawing it into a bitmap of the panel's size.
                    Dim cpnl As New cardPanel
                    LayoutSerializer.LoadLayout(cpnl, result, LayoutSerializer.LoadMode.Preview)
                    Dim bmp As New Bitmap(cpnl.Width, cpnl.Height)
                    cpnl.DrawToBitmap(bmp, New Rectangle(0, 0, cpnl.Width, cpnl.Height))
                    PictureBox1.Image = bmp
                Catch ex As Exception
                    PictureBox1.Image = Nothing
                End Try
            End If

            lvi = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking an item opens it for editing, just like the Edit command.
    ''' </summary>
    Private Sub lvwTemplate_DoubleClick(sender As Object, e As EventArgs) Handles lvwTemplate.DoubleClick
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        editTemplate()
    End Sub

    ''' <summary>
    ''' Toolbar and menu items share one handler each; every command except Add requires a selected
    ''' item.
    ''' </summary>
    Private Sub menuAdd_Click(sender As System.Object, e As System.EventArgs) Handles tsbAdd.Click, tmiAdd.Click
        newTemplate()
    End Sub

    Private Sub menuEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, tmiEdit.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        editTemplate()
    End Sub

    Private Sub menuDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click, tmiDel.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        deleteTemplate()
    End Sub

    Private Sub menuCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click, tmiCopy.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        copyTemplate()
    End Sub

    Private Sub menuDefault_Click(sender As Object, e As EventArgs) Handles tsbDefault.Click, tmiDefault.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        defaultTemplate()
    End Sub

    Private Sub mnuRename_Click(sender As Object, e As EventArgs) Handles tmiRename.Click
        If lvwTemplate.SelectedItems.Count = 0 Then Exit Sub

        renameTemplate()
    End Sub
#End Region

End Class
