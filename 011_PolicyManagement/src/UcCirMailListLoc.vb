' A user control for managing per-location mail templates and SMTP settings. On load it fills the
' location and mail-type filter combos, each with an added catch-all entry, and shows the
' create-template panel only if an active location still lacks a template for a module-3 mail
' type. It then fills the template grid. Switching tabs reloads the SMTP or template grid, and
' double-clicking a row opens an edit dialog and reloads on OK. Filtering only hides or shows rows
' already loaded, using the id columns stored in each row.
Imports BelsaVik

''' <summary>
''' รายงาน
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class UcCirMailListLoc
    Private Const FormID As Integer = 162
    ''' <summary>
    ''' Scratch query text shared by load_createnewmail and Load_Search; each overwrites it before
    ''' use.
    ''' </summary>
    Dim strSQL As String
    Dim ucsmtp As New UcSMTPsetting

    Private Enum SearchType
        location = 0
        mailtype = 1
    End Enum

    ''' <summary>
    ''' The combos are bound first so that the later SelectedValue assignments of "99" and "0" have
    ''' a matching row to select.
    ''' </summary>
    Private Sub UcCirMailListLoc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Load_Search(SearchType.location, 1)
        Load_Search(SearchType.mailtype, 2)
        load_createnewmail()
        load_email()
    End Sub
   
    Private Sub dgvEmail_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmail.CellDoubleClick
        ' A click on a header gives -1 for the row or column; leaving here avoids indexing
        ' Rows(-1).
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub
        Try
            ' The dialog is keyed by the clicked row's mail id and location id pair.
            Dim frmsetting As New FrmAddEmail(dgvEmail.Rows(e.RowIndex).Cells("cMAILID").Value.ToString(), dgvEmail.Rows(e.RowIndex).Cells("clocationid").Value.ToString)
            If frmsetting.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' load_email also resets both filter combos to the catch-all entry, so any filter
                ' the user chose is dropped. The Finally block restores the cursor even if this
                ' throws.
                Me.Cursor = Cursors.WaitCursor
                load_email()
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both grids; column 1 is written with the 1-based row index, so row index 4 shows
    ''' 5. Hidden rows keep their numbers, so a filtered view can show gaps. It writes only when the
    ''' value differs, so paints do not change values that are already right.
    ''' </summary>
    Private Sub dgvEmail_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvEmail.RowPrePaint, dgvsmtp.RowPrePaint
        Dim thisGrid As DataGridView = DirectCast(sender, DataGridView)
        If CStr(thisGrid.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then thisGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub

 
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Dispatches on the selected page's Name; other tabs trigger no reload.
        Select Case TabControl1.TabPages(TabControl1.SelectedIndex).Name
            Case tpsmtpsetting.Name
                load_smtpsetting()
            Case tpmailtemplate.Name
                load_email()
        End Select
    End Sub

    Private Sub dgvsmtp_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvsmtp.CellDoubleClick
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub
        ' The SMTP dialog is keyed by location id alone.
        Dim frmsmtp As New FrmAddSmtpLoc(dgvsmtp.Rows(e.RowIndex).Cells("cSmtpLocationid").Value.ToString())
        If frmsmtp.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_smtpsetting()
        End If
    End Sub

    ''' <summary>
    ''' Both combos share this handler, so a change in either one re-applies the filter with both
    ''' values.
    ''' </summary>
    Private Sub cboLocation_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cboLocation.SelectionChangeCommitted, cboemailtype.SelectionChangeCommitted
        ' SelectedValue is Nothing when a combo has no selected item.
        If cboLocation.SelectedValue Is Nothing OrElse cboemailtype.SelectedValue Is Nothing Then Exit Sub
        Dim acBranch As String = cboLocation.SelectedValue.ToString()
        Dim acMailType As String = cboemailtype.SelectedValue.ToString

        ' Location "99" and type "0" are the catch-all ids added in Load_Search. For example,
        ' location 99 with type 3 leaves only rows whose cMAILID is "3" visible, and a real
        ' location with type 0 matches on clocationid alone.
        For Each line As DataGridViewRow In dgvEmail.Rows
            If (acBranch = "99") And (acMailType = "0") Then
                line.Visible = True
            ElseIf (acBranch = "99") Then
                If (acMailType <> "0") And (line.Cells("cMAILID").Value.ToString = acMailType) Then
                    line.Visible = True
                Else : line.Visible = False
                End If
            ElseIf (acMailType = "0") Then
                If (acBranch <> "99") And (line.Cells("clocationid").Value.ToString = acBranch) Then
                    line.Visible = True
                Else : line.Visible = False

                End If
            Else
                If ((line.Cells("clocationid").Value.ToString = acBranch) And (line.Cells("cMAILID").Value.ToString = acMailType)) Then
                    line.Visible = True
                Else : line.Visible = False

                End If
            End If

        Next
    End Sub

    Private Sub lblCreateTemplate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCreateTemplate.LinkClicked
        Dim frmexprot As New FrmEmailTemplate
        If frmexprot.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_email()
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid and resets both combos to the catch-all first, so every reloaded row is
    ''' visible and matches the combos.
    ''' </summary>
    Private Sub load_email()
        dgvEmail.Rows.Clear()
        cboLocation.SelectedValue = "99"
        cboemailtype.SelectedValue = "0"
        Try
            Dim db As New Database.DbExecute
            Dim dt As New DataTable
            dt = db.GetRows(cirfunc.getEmail("", "", Nothing))
            ' A Nothing table counts as a failure; a message appears only if GetError has text,
            ' otherwise the grid stays empty.
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & ControlChars.NewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                For Each row As DataRow In dt.Rows
                    ' Column order matters: checkbox, a blank number cell later filled by
                    ' RowPrePaint, the display fields, then the MAILID and locationid cells read
                    ' by the filter and edit handlers, and the edit icon.
                    dgvEmail.Rows.Add(False, "", row.Item("locationnamethai").ToString, row.Item("MAILTYPENAME").ToString, row.Item("SUBJECT").ToString, row.Item("BODY").ToString, _
                                      row.Item("MAILFROM").ToString, row.Item("MAILID").ToString, row.Item("locationid").ToString, My.Resources.Edit16x16)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub load_smtpsetting(Optional ByVal locationid As String = "")
        dgvsmtp.Rows.Clear()
        Try
            Dim db As New Database.DbExecute
            Dim dt As DataTable
            dt = db.GetRows(cirfunc.getSMTPsetting("", Nothing))
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & ControlChars.NewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                For Each row As DataRow In dt.Rows
                    ' Follows the same layout as the template grid; the locationid cell is what
                    ' the SMTP double-click passes to its dialog.
                    dgvsmtp.Rows.Add(False, "", row.Item("locationnamethai").ToString, row.Item("smtp").ToString, row.Item("port").ToString, row.Item("ssl").ToString, _
                                      row.Item("authen").ToString, row.Item("username").ToString, row.Item("locationid").ToString, My.Resources.Edit16x16)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Counts (location, mail type) pairs that have no template: each active location except 99 is
    ''' paired with each module-3 mail type, and pairs already present in lib_sendmail are removed.
    ''' For example, 3 locations and 2 types give 6 pairs; if 5 exist, the count is 1 and the panel
    ''' is shown.
    ''' </summary>
    Sub load_createnewmail()
        dgvEmail.Rows.Clear()
        cboLocation.SelectedValue = "99"
        cboemailtype.SelectedValue = "0"
        Try
            Dim db As New Database.DbExecute
            Dim dt As New DataTable
            strSQL = " select count(*) from "
            strSQL += "(select l.locationid locationid, t.mailtypeid mailid from lib_location l, lib_sendmailtype t "
            strSQL += " where l.locationstatus = 1 And l.locationid <> 99 "
            strSQL += " And t.moduleid = 3)t "
            strSQL += " where Not exists ( Select 1 from "
            strSQL += "(select locationid , mailid from  lib_sendmail s, lib_sendmailtype t "
            strSQL += " where s.mailtypeid = t.mailtypeid And t.moduleid = 3)m "
            strSQL += " where  t.mailid = m.mailid And t.locationid = m.locationid ) "
            Dim cnt As String = db.GetResult(strSQL)

            If db.GetError <> "" Then
                pnlcreatemail.Visible = False
            End If

            ' A non-numeric result makes CInt throw, and the Catch reports code 3.1.
            Select Case CInt(cnt)
                Case 0
                    pnlcreatemail.Visible = False
                Case Else
                    pnlcreatemail.Visible = True
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' The order value picks the target combo: 1 is the branch combo, 2 is the mail type combo. Any
    ''' exception is reported, and the combo is left unbound.
    ''' </summary>
    Private Sub Load_Search(ByVal type As SearchType, ByVal order As Integer)
        Try
            Dim dt As New DataTable
            ' The query is chosen by type and the target combo by order; these two choices are
            ' made independently.
            Select Case type
                Case SearchType.location
                    strSQL = "select locationid as id, locationnamethai as name from lib_location where locationstatus = 1  and locationid <> 99 order by locationnamethai"
                Case SearchType.mailtype
                    strSQL = "select mailtypeid as id, mailtypename as name from lib_sendmailtype order by mailtypename"
            End Select
            Dim db As New Database.DbExecute
            dt = db.GetRows(strSQL)
            Select Case order
                Case 1
                    ' The catch-all row is appended after the query rows. The query excludes
                    ' locationid 99, so this id cannot collide with a real location.
                    dt.Rows.Add("99", "ทั้งหมด")
                    cboLocation.DataSource = dt
                    ' The query aliases the columns as id and name; DataTable column lookup
                    ' ignores case, so "NAME" and "ID" find them.
                    cboLocation.DisplayMember = dt.Columns("NAME").ToString
                    cboLocation.ValueMember = dt.Columns("ID").ToString
                    cboLocation.SelectedValue = "99"
                Case 2
                    dt.Rows.Add("0", "ทั้งหมด")
                    cboemailtype.DataSource = dt
                    cboemailtype.DisplayMember = dt.Columns("NAME").ToString
                    cboemailtype.ValueMember = dt.Columns("ID").ToString
                    cboemailtype.SelectedValue = "0"
            End Select

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & ControlChars.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
