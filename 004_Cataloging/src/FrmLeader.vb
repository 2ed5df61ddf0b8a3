Imports BelsaVik

''' <summary>
''' The leader editor (ItfCatLeader): the worksheet's leader shown position by position from the
''' fixed-field table (tag "000"), each code chosen from a menu. Acquisition's record-type policy
''' opens it by reflection too.
''' </summary>
Public NotInheritable Class FrmLeader
    Inherits _inheritForm
    Implements ItfCatLeader

    Private Const formID As Integer = 48
    Private mngFile As ManageFile

    Public Sub New()
        InitializeComponent()
        mngFile = New ManageFile
    End Sub

    Public Function getForm(ByVal data As String) As Form Implements ItfCatLeader.getForm
        FixedFieldGrid.fill(dgvData, mngFile.Data.CodePosition, "000", "", data.Replace(" ", "#"))
        Return Me
    End Function

    Public ReadOnly Property getValue As String Implements ItfCatLeader.getValue
        Get
            Return FixedFieldGrid.join(dgvData)
        End Get
    End Property

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dgvData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvData.EditingControlShowing
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    Private Sub dgvData_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvData.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex <> ColData.Index Then Exit Sub
        If dgvData.CurrentRow.Cells(ColData.Name).Style.BackColor = Color.LightGray Then Exit Sub
        cmsCode.Items.Clear()
        cmsCode.Items.AddRange(FixedFieldGrid.menuItems(dgvData, mngFile.Data.CodePosition, "000", ""))
        cmsCode.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub

    Private Sub cmsCode_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        dgvData.CurrentRow.Cells(ColData.Name).Value = e.ClickedItem.Text
        dgvData.RefreshEdit()
    End Sub
End Class
