' Lists elements from lib_dcelement in one grid and, for the selected element, its tag and
' subfield rows from lib_dccrosswalk in a second grid. Selecting an element stores its id in
' _elementid and reloads the field grid. Insert, edit and delete all use that stored id, and each
' reloads the field grid after a confirmed dialog or a successful delete. Errors are shown with a
' code built from formID and a number for each method.
Imports BelsaVik.Database
Public Class FrmDCSetting
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 106
    Private strSQL As String = ""
    ''' <summary>
    ''' Empty until SelectionChanged sets it, so an insert made before any selection passes an empty
    ''' element id.
    ''' </summary>
    Private _elementid As String = ""

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadElement()
    End Sub
    Private Sub loadElement()
        ' Oracle's || joins name and description into one column, aliased dcelname so the grid
        ' binding below finds it; rows sort by that joined text.
        strSQL = "select dcelid, dcelname||': '||dceldesc dcelname from lib_dcelement " & _
                "order by dcelname"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' A Nothing table with an empty error text falls through, and the grid is bound to
        ' Nothing.
        If dt Is Nothing Then
            Dim strErr As String = db.GetError
            If strErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbNewLine + strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        ' Columns bind by DataPropertyName, so these names must match the query's column aliases.
        ColEID.DataPropertyName = "dcelid"
        ColEName.DataPropertyName = "dcelname"
        dgvElement.DataSource = dt
    End Sub
    
    Private Sub getMarcField(elementid As String)
        ' The element id is bound as a Varchar2 parameter of size 100 rather than joined into the
        ' SQL text.
        strSQL = "select dccrswkid, tagid, subfield from lib_dccrosswalk where dcelid=:EID order by tagid"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":EID", elementid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim strErr As String = db.GetError
            If strErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbNewLine + strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        ColFTagID.DataPropertyName = "tagid"
        ColFSubfield.DataPropertyName = "subfield"
        ColFID.DataPropertyName = "dccrswkid"
        dgvField.DataSource = dt
    End Sub
    Private Function delField(fieldid As String) As Boolean
        strSQL = "delete from lib_dccrosswalk where dccrswkid=:FID"
        Dim db As New DbExecute
        ' The result of Execute is not checked; success is judged only by GetError being empty.
        db.Execute(strSQL, New SQLParam(":FID", fieldid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        Dim strErr As String = db.GetError
        If strErr <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 3, "1") + vbNewLine + strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    Private Sub dgvElement_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvElement.SelectionChanged
        ' Binding dgvElement in loadElement can raise this event, which sets _elementid and loads
        ' the first element's fields before any insert or edit reads it.
        ' Mono raises SelectionChanged while it rebinds the grid, before there is a current row.
        If dgvElement.CurrentRow Is Nothing Then Exit Sub
        _elementid = dgvElement.CurrentRow.Cells(ColEID.Name).Value
        getMarcField(_elementid)
    End Sub

    Private Sub tsbInsert_Click(sender As System.Object, e As System.EventArgs) Handles tsbInsert.Click
        Dim frm As New FrmDCMarcField(_elementid, "")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            getMarcField(_elementid)
        End If
    End Sub

    Private Sub dgvField_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvField.CellClick
        ' Header clicks have row index -1 and are ignored.
        If e.RowIndex < 0 Then Return
        Select Case e.ColumnIndex
            Case ColFEdit.Index
                ' Insert passes an empty id, while this passes the clicked row's dccrswkid.
                Dim frm As New FrmDCMarcField(_elementid, CStr(dgvField.Rows(e.RowIndex).Cells(ColFID.Name).Value))
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    getMarcField(_elementid)
                End If
            Case ColFDel.Index
                ' The prompt names the tag, and only a Yes answer deletes; the grid reloads only
                ' when delField returns True.
                If MessageBox.Show("ท่านต้องการลบ Tag """ & CStr(dgvField.Rows(e.RowIndex).Cells(ColFTagID.Name).Value) & """ ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If delField(CStr(dgvField.Rows(e.RowIndex).Cells(ColFID.Name).Value)) Then
                        getMarcField(_elementid)
                    End If
                End If
        End Select
    End Sub

    Private Sub dgvField_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvField.CellDoubleClick
        If dgvField.CurrentRow Is Nothing Then Return
        ' Sends the double-click through as a click on the edit column, so double-clicking any
        ' cell edits that row; a header double-click still stops at the row index check.
        dgvField_CellClick(Nothing, New DataGridViewCellEventArgs(ColFEdit.Index, e.RowIndex))
    End Sub
End Class
