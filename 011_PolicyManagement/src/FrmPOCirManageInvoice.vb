' Manages invoice print templates stored in lib_cirinvdtemplate, plus the receipt slip copy count
' kept in the per-user VB settings store. loadTemplate reads every template joined with its fin
' type and optional location, and fills the list grouped by print type. Adding, editing or copying
' opens FrmInvoice modally and reloads the list once the dialog closes. Handlers that act on a row
' return early when nothing is selected, then call shared helpers that read the row's id, fin type
' and print type from its subitems and Tag. SetDefault and deleteTemplate each open their own
' connection and run their statements in one transaction.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms
Imports PolicyManagement.PrintTemplate

Public Class FrmPOCirManageInvoice

    Const formid As Integer = 79
    Private DbExecute As BelsaVik.Database.DbExecute
    Private strSQL As String
    Private noCopy As Integer = 0

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Re-reads the stored slip copy count and the template list each time the form is refreshed.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        LoadSetting()
        loadTemplate()

    End Sub

    ''' <summary>
    ''' The event fires for deselection as well as selection, so the detail boxes are blanked first
    ''' and refilled only when a row is selected. An empty subitem leaves its box blank.
    ''' </summary>
    Private Sub lsvtemplate_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lsvtemplate.ItemSelectionChanged
        txtFintype.Text = "   "
        txtPrinttype.Text = "  "
        txtLocation.Text = "  "
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lsvtemplate.SelectedItems(0)
        If item.SubItems(2).Text <> "" Then txtFintype.Text = item.SubItems(2).Text
        If item.SubItems(3).Text <> "" Then txtPrinttype.Text = item.SubItems(3).Text
        If item.SubItems(4).Text <> "" Then txtLocation.Text = item.SubItems(4).Text
        item = Nothing
    End Sub

    Private Sub lsvtemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvtemplate.DoubleClick
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        editTemplate()
    End Sub
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        newTemplate()
    End Sub
    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        editTemplate()
    End Sub

    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        deleteTemplate()
    End Sub
    Private Sub tmiAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiAdd.Click
        newTemplate()
    End Sub

    Private Sub tmiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiEdit.Click
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        editTemplate()
    End Sub
    Private Sub tsbCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        copyTemplate()
    End Sub
    Private Sub tmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiCopy.Click
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        copyTemplate()
    End Sub
    Private Sub tmiDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiDel.Click
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        deleteTemplate()
    End Sub
    Private Sub tmiDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiDefault.Click
        If lsvtemplate.SelectedItems.Count = 0 Then Exit Sub
        ' SubItems(5) holds setdefault, so a row that already shows "1" needs no update.
        If lsvtemplate.SelectedItems(0).SubItems(5).Text = "1" Then Exit Sub
        SetDefault()
        ' The list shows the new default, and its flags (read above) stay those of the table.
        loadTemplate()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The key filter does not stop pasted text, so the numeric check still guards the value
        ' before it is stored.
        If txtCopy.Text.Trim = "" Then
            MessageBox.Show(Me.getMessage("กรุณาระบุจำนวนสำเนาสลิปใบเสร็จรับเงิน"))
            Exit Sub
        ElseIf Not IsNumeric(txtCopy.Text.Trim) Then
            MessageBox.Show(Me.getMessage("กรุณาระบุจำนวนสำเนาสลิปใบเสร็จรับเงินเป็นตัวเลข"))
            Exit Sub
        End If

        Try
            Dim SlipCopy As String = txtCopy.Text.Trim
            ' Writes the value under application "belsavik3_0", section "setting", key "SlipCopy",
            ' where LoadSetting reads it back.
            SaveSetting("belsavik3_0", "setting", "SlipCopy", SlipCopy)
            Me.txtCopy.BackColor = System.Drawing.SystemColors.Window

        Catch ex As Exception
            MessageBox.Show(Me.getMessage("บันทึกข้อมูลไม่สำเร็จ เนื่องจาก {0}", ex.Message))
        End Try
    End Sub

    Private Sub txtNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCopy.KeyPress
        ' Allows only the digits 0 to 9 (codes 48 to 57), backspace (8) and delete (127); any
        ' other key is swallowed.
        Select Case Asc(e.KeyChar)
            Case 48 To 57, 8, 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Public Sub LoadSetting()

        ' Falls back to "1" copy when the key has never been saved.
        txtCopy.Text = GetSetting("belsavik3_0", "setting", "SlipCopy", "1")
    End Sub

    Private Sub editTemplate()
        ' SubItems(1) holds the template id, so the dialog opens in edit mode on that record.
        Dim frm As New FrmInvoice(BelsaVik.OpenMode.EditMode, lsvtemplate.SelectedItems(0).SubItems(1).Text)
        frm.ShowDialog()
        loadTemplate()
    End Sub
    Private Sub newTemplate()
        ' An empty id with NewMode starts a template from scratch.
        Dim frm As New FrmInvoice(BelsaVik.OpenMode.NewMode, "")
        frm.ShowDialog()
        loadTemplate()
    End Sub
    Private Sub copyTemplate()
        ' Unlike newTemplate, this passes NewMode together with the selected template's id.
        Dim frm As New FrmInvoice(BelsaVik.OpenMode.NewMode, lsvtemplate.SelectedItems(0).SubItems(1).Text)
        frm.ShowDialog()
        loadTemplate()
    End Sub
    Public Sub loadTemplate()
        Try
            ' The inner join drops templates whose fin type id has no match, while the left join
            ' keeps templates without a location and gives them an empty location name. Sorting by
            ' printtype keeps each print type's rows together, which the grouping loop below
            ' depends on.
            strSQL = "select t.cirinvdtempid, t.setdefault, f.cirfintypename, t.printtype, l.locationnamethai"
            strSQL += " from lib_cirinvdtemplate t"
            strSQL += " join lib_cirfintype f on t.cirfintypeid = f.cirfintypeid "
            strSQL += " left join lib_location l on t.locationid = l.locationid  "
            strSQL += " order by t.printtype"
            Dim DbExecute As New BelsaVik.Database.DbExecute
            Dim dt As DataTable = DbExecute.GetRows(strSQL)
            ' A null table means the query failed; the error is shown only when DbExecute reports
            ' a message, and the list is left untouched.
            If dt Is Nothing Then
                Dim elog As String = DbExecute.GetError
                If elog <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "1", "1") + vbCrLf + elog, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            End If
            lsvtemplate.Items.Clear()
            Try
                Dim grp As ListViewGroup = Nothing
                For Each row As DataRow In dt.Rows
                    Dim ptype As String = ""
                    ' Codes other than 0, 1 and 2 leave the label empty, so those rows share a
                    ' group with an empty header.
                    Select Case row("printtype").ToString
                        Case "0"
                            ptype = "None"
                        Case "1"
                            ptype = "A4"
                        Case "2"
                            ptype = "Slip"
                    End Select
                    ' A new group is started only when the label changes from the previous row.
                    ' For rows with print types 1, 1, 2, one "A4" group holds two items and one
                    ' "Slip" group holds the third.
                    If grp Is Nothing OrElse grp.Header <> ptype Then
                        grp = New ListViewGroup(ptype)
                        grp.Header = ptype
                        lsvtemplate.Groups.Add(grp)
                    End If

                    ' The setdefault value becomes the image index, so a default row with
                    ' setdefault 1 shows image 1. A non-numeric value throws and is reported under
                    ' code ".1.2".
                    Dim item As New ListViewItem(row("cirfintypename").ToString, CInt(row("setdefault").ToString))
                    item.SubItems.Add(row("cirinvdtempid").ToString)
                    item.SubItems.Add(row("cirfintypename").ToString)
                    item.SubItems.Add(ptype)
                    item.SubItems.Add(row("locationnamethai").ToString)
                    item.SubItems.Add(row("setdefault").ToString)
                    ' The print type's code (the paper label's 1, 2), which SetDefault matches.
                    item.Tag = row("printtype").ToString
                    item.Group = grp
                    lsvtemplate.Items.Add(item)
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "1", "2") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "1", "3") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Items.Clear drops the selection without the details being refilled, so the boxes are
        ' blanked here to avoid showing a row that is gone.
        txtFintype.Text = "   "
        txtPrinttype.Text = "  "
        txtLocation.Text = "  "

    End Sub
    Private Sub SetDefault()
        Dim DbExecute As New BelsaVik.Database.DbExecute
        With DbExecute
            If .OpenConn Then
                ' Both updates share one transaction, so a failure rolls back to the previous
                ' default instead of leaving none.
                Dim com As OracleCommand = DbExecute.Conn.CreateCommand
                Dim tran As OracleTransaction = DbExecute.Conn.BeginTransaction
                com.Transaction = tran
                Try
                    ' Clears the flag on every template with the selected row's fin type and print
                    ' type before setting it on the chosen one, so only one of them stays marked.
                    strSQL = "update lib_cirinvdtemplate set setdefault = 0"
                    strSQL += " where cirfintype = :cirfintype"
                    strSQL += " and printtype = :printtype"
                    com.Parameters.Clear()
                    ' The command binds parameters by position unless BindByName is set, so they
                    ' are added in the same order as their placeholders appear.
                    com.Parameters.Add(":cirfintype", lsvtemplate.SelectedItems(0).SubItems(2).Text)
                    com.Parameters.Add(":printtype", lsvtemplate.SelectedItems(0).Tag)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()

                    strSQL = "update lib_cirinvdtemplate set setdefault = 1 "
                    strSQL += " where cirinvdtempid = :cirinvdtempid"
                    com.Parameters.Clear()
                    com.Parameters.Add(":cirinvdtempid", lsvtemplate.SelectedItems(0).SubItems(1).Text)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                    ' Commits only after both updates succeed; the caller then reloads the list to
                    ' show the new flag.
                    tran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "2", "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tran.Rollback()
                Finally
                    DbExecute.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "2", "2") + vbCrLf + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End With

    End Sub

    Private Sub deleteTemplate()
        Dim DbExecute As New BelsaVik.Database.DbExecute
        With DbExecute
            If .OpenConn Then
                Dim com As OracleCommand = DbExecute.Conn.CreateCommand
                Dim tran As OracleTransaction = DbExecute.Conn.BeginTransaction
                com.Transaction = tran
                Try
                    Dim tempid As String = lsvtemplate.SelectedItems(0).SubItems(1).Text
                    ' Reads the owner before deleting, and a template whose ownerofficer is "3" is
                    ' refused. When no row matches, the deletes still run and remove nothing from
                    ' the template table.
                    strSQL = "select ownerofficer from lib_cirinvdtemplate"
                    strSQL += " where cirinvdtempid = :cirinvdtempid"
                    Dim dr As OracleDataReader
                    com.CommandText = strSQL
                    com.Parameters.Clear()
                    com.Parameters.Add(":cirinvdtempid", tempid)
                    dr = com.ExecuteReader
                    If dr.Read Then
                        If dr("ownerofficer").ToString = "3" Then
                            MessageBox.Show(Me.getMessage("ไม่อนุญาตให้ลบเนื่องจากเป็นเทมเพลทต้นแบบ"))
                            Exit Sub
                        End If
                    End If

                    ' The template row and its lib_cirinvdtempdata rows are removed under the same
                    ' id in one transaction, so either both deletes take effect or neither does.
                    strSQL = "delete lib_cirinvdtemplate"
                    strSQL += " where cirinvdtempid = :cirinvdtempid"
                    com.Parameters.Clear()
                    com.Parameters.Add(":cirinvdtempid", tempid)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()

                    strSQL = "delete lib_cirinvdtempdata"
                    strSQL += " where cirinvdtempid = :cirinvdtempid"
                    com.Parameters.Clear()
                    com.Parameters.Add(":cirinvdtempid", tempid)
                    com.CommandText = strSQL
                    com.ExecuteNonQuery()
                    ' After a successful commit the list is not reloaded here, so the deleted row
                    ' stays visible until the next loadTemplate.
                    tran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "3", "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tran.Rollback()
                Finally
                    DbExecute.CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formid, "3", "2") + vbCrLf + DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End With

    End Sub

End Class
