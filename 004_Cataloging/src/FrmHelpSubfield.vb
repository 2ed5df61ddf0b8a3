' Lists one tag's subfields as "code - description" entries; Insert or a double-click raises
' SubfieldSelected with the chosen code, while the form stays open.
Imports System.Linq

Public NotInheritable Class FrmHelpSubfield
    Private Const formID As Integer = 36

    Public Sub New(ByVal tagid As String, ByVal tagname As String, ByVal subfieldFromTagID As System.Data.EnumerableRowCollection(Of BelsaVik.CatData.BibSubfieldRow))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblTag.Text = tagid & " : " & tagname

        lsbSubfield.Items.AddRange((From o In subfieldFromTagID Select (o.Subfield & " - " & o.Description)).ToArray)

    End Sub

    Public Event SubfieldSelected(ByVal subfield As String)
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        If lsbSubfield.SelectedItem IsNot Nothing Then
            ' Mid takes the first character of the display text, so "a - Title" yields "a". With
            ' nothing selected, no event is raised.
            RaiseEvent SubfieldSelected(Mid(lsbSubfield.SelectedItem.ToString, 1, 1))
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lsbSubfield_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbSubfield.DoubleClick
        ' Double-click reuses the Insert path.
        btnInsert_Click(Nothing, EventArgs.Empty)
    End Sub

End Class
