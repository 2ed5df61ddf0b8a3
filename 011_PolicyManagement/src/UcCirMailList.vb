''' <summary>
''' Lists stored mail templates in a grid and hosts an SMTP settings control on a second tab.
''' load_email fills the grid from the database when the control loads, whenever the template tab is
''' selected, and after the edit dialog closes with OK. Double-clicking a row opens FrmAddEmail with
''' that row's MAILID. Each selection of the SMTP tab disposes the previous settings control and
''' docks a fresh one in its place.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class UcCirMailList
    Private Const FormID As Integer = 163
    Private strSQL As String
    Private ucsmtp As New UcSMTPsetting
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub UcCirMailList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_email()
    End Sub


    Private Sub dgvEmail_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEmail.CellDoubleClick
        ' Clicks on header cells report an index of -1, so they are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Try
            Dim f As New FrmAddEmail(dgvEmail.Rows(e.RowIndex).Cells("cMAILID").Value.ToString, "")
            If f.ShowDialog = DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                load_email()
            End If
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvEmail_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvEmail.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Writes a 1-based row number into column 1 as each row paints, so row index 4 shows 5;
        ' the comparison skips the write when the number is already right.
        If CStr(dgv.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim strVal As String = TabControl1.TabPages(TabControl1.SelectedIndex).Name
        If strVal = tpsmtpsetting.Name Then
            If ucsmtp IsNot Nothing Then
                ' The old control is removed from the tab before it is disposed, so the tab never
                ' holds a disposed child.
                tpsmtpsetting.Controls.Clear()
                ucsmtp.Dispose()
            End If

            ucsmtp = New UcSMTPsetting
            tpsmtpsetting.Controls.Add(ucsmtp)
            ucsmtp.Dock = DockStyle.Fill

        ElseIf strVal = tpmailtemplate.Name Then
            load_email()
        End If
    End Sub

    Private Sub load_email(Optional ByVal mailid As String = "")
        dgvEmail.Rows.Clear()

        Try
            Dim key As New BelsaVik.Database.DbExecute
            Dim dtEmail As DataTable = key.GetRows(cirfunc.getEmail("", "", Nothing))
            If dtEmail Is Nothing Then
                ' A Nothing table with empty error text exits without a message; the code ends in
                ' 1 here and 2 for exceptions, so the two failures can be told apart.
                If key.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & key.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                For Each r As DataRow In dtEmail.Rows
                    ' Column 1 is left blank because RowPrePaint fills in the row number.
                    dgvEmail.Rows.Add(False, "", r("MAILTYPENAME").ToString, r("SUBJECT").ToString, r("BODY").ToString, r("MAILFROM").ToString, r("MAILID").ToString, My.Resources.Edit16x16)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
End Class
