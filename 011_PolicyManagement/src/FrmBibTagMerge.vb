' Shows the repeatable bibliographic tags in a grid with a checkbox for their canmerge flag, and
' writes every row's checkbox back to lib_bibtag on Save. The constructor fills the grid through
' loadAllTag, and Cancel calls it again to reload. saveTagMerge updates rows one at a time and
' stops at the first database error. A toolbar search scrolls to the first tag matching the typed
' prefix.
Imports BelsaVik.Database

Public Class FrmBibTagMerge
#Region " Variable Declaration "
    Const formID As Integer = 47
    Dim strSQL As String
    Private cbHeader As BelsaVik.DatagridViewCheckBoxHeader
#End Region

#Region " Constructor "
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ColChk.HeaderCell = CType(cbHeader, DataGridViewColumnHeaderCell)
        loadAllTag()

    End Sub

#End Region

#Region " Methods "
    Private Sub loadAllTag()
        ' Only tags with repeatable='1' are listed, sorted by tagid, so the search below finds the
        ' lowest matching tag.
        strSQL = "select tagid, canmerge, description from lib_bibtag where repeatable='1' order by tagid "
        Dim db As New DbExecute
        Dim dt As DataTable
        Dim errStr As String

        dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            errStr = db.GetError
            If errStr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & errStr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Clearing first means a reload replaces the rows instead of adding to them.
        dgvTag.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            ' The checkbox is ticked only when canmerge is exactly "1". The value order must match
            ' the column order: checkbox, tag, description.
            dgvTag.Rows.Add(dr("canmerge").ToString = "1",
                            dr("tagid").ToString, _
                            dr("description").ToString)
        Next
    End Sub

    Private Function saveTagMerge() As Boolean
        Dim db As New DbExecute
        Dim errStr As String

        For Each row As DataGridViewRow In dgvTag.Rows
            ' Every row is written, changed or not: a checked row stores '1', anything else stores
            ' '0'.
            strSQL = "update lib_bibtag set canmerge='" & If(CBool(row.Cells("ColChk").Value), "1", "0") & "' where tagid='" & row.Cells("ColTag").Value.ToString & "' "
            db.Execute(strSQL)
            errStr = db.GetError
            ' Rows updated before a failure stay saved, and the False result stops the success
            ' message.
            If errStr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & errStr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Next

        Return True
    End Function


#End Region

#Region " Event handlers "
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If saveTagMerge() Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reloading from the table throws away any unsaved checkbox changes.
        loadAllTag()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If tstTag.Text.Trim = "" Then Exit Sub
        For Each row As DataGridViewRow In dgvTag.Rows
            ' For example, typing "24" selects the first tag in grid order that starts with "24".
            If row.Cells("ColTag").Value.ToString.StartsWith(tstTag.Text.Trim) Then
                dgvTag.FirstDisplayedScrollingRowIndex = row.Index
                dgvTag.CurrentCell = row.Cells(0)
                Exit For
            End If
        Next
    End Sub

    Private Sub tstTag_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstTag.KeyUp
        If e.KeyCode = Keys.Enter Then
            tsbSearch_Click(tsbSearch, New EventArgs)
        End If
    End Sub
#End Region

End Class
