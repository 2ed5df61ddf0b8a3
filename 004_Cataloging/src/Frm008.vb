Imports BelsaVik

''' <summary>
''' The 008 editor (ItfCatControlField): the field shown position by position from the fixed-field
''' table (tag "008"), the common positions and those of the record's material, each code chosen
''' from a menu and the two dates (07-10, 11-14) from the date picker. Acquisition's record-type
''' policy opens it by reflection too.
''' </summary>
Public NotInheritable Class Frm008
    Inherits _inheritForm
    Implements ItfCatControlField

    Private Const formID As Integer = 49
    Private mngFile As ManageFile
    Private mAbbr As String = "BK"

    Public Sub New()
        InitializeComponent()
        mngFile = New ManageFile
    End Sub

    Public Function getForm(ByVal data As String, ByVal materialType As MatType) As Form Implements ItfCatControlField.getForm
        ' The material abbreviations of lib_bibctrlpos, as Frm006 uses them.
        Select Case materialType
            Case MatType.Serial : mAbbr = "CR"
            Case MatType.Music : mAbbr = "MU"
            Case MatType.Map : mAbbr = "MP"
            Case MatType.Visual : mAbbr = "VM"
            Case MatType.ComputerFile : mAbbr = "CF"
            Case MatType.Mixed : mAbbr = "MX"
            Case Else : mAbbr = "BK"
        End Select
        FixedFieldGrid.fill(dgvData, mngFile.Data.CodePosition, "008", mAbbr, data.Replace(" ", "#"))
        Return Me
    End Function

    Public ReadOnly Property getValue As String Implements ItfCatControlField.getValue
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
        Dim pos As String = CStr(dgvData.CurrentRow.Cells(ColPos.Name).Value)
        If pos = "07-10" OrElse pos = "11-14" Then
            Dim picker As New Usc008Date(Mid(CStr(dgvData.CurrentRow.Cells(ColData.Name).Value), 1, 4))
            Dim popup As New PopupPanel(picker)
            AddHandler picker.Success, Sub(value As String)
                                           dgvData.CurrentRow.Cells(ColData.Name).Value = value
                                           dgvData.RefreshEdit()
                                       End Sub
            popup.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
            Exit Sub
        End If
        If dgvData.CurrentRow.Cells(ColData.Name).Style.BackColor = Color.LightGray Then Exit Sub
        cmsCode.Items.Clear()
        cmsCode.Items.AddRange(FixedFieldGrid.menuItems(dgvData, mngFile.Data.CodePosition, "008", mAbbr))
        cmsCode.Show(dgvData, FixedFieldGrid.belowCell(dgvData))
    End Sub

    Private Sub cmsCode_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsCode.ItemClicked
        dgvData.CurrentRow.Cells(ColData.Name).Value = e.ClickedItem.Text
        dgvData.RefreshEdit()
    End Sub
End Class
