' Fills a list with the subfields defined for one tag from the shared catalog data, then raises
' SubfieldSelected with the chosen entry's code. Insert does not close the form, so several
' subfields can be sent before Cancel.
Option Explicit On
Option Strict On
Imports System.Linq
Public NotInheritable Class FrmHelpSubfield

    Const formID As Integer = 83
    Public Event SubfieldSelected(ByVal subfield As String)
    Sub New(ByVal tagid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        loadSubfield(tagid)
    End Sub

    Private Sub loadSubfield(ByVal tagid As String)
        With BelsaVik.InitialLoadData.dsArticle.Tag.FirstOrDefault(Function(r) r.TagID = tagid)
            lblTag.Text = .TagID & " : " & .TagName
        End With
        ' Each item reads "code - description", which btnInsert_Click relies on.
        lsbSubfield.Items.AddRange((From r In BelsaVik.InitialLoadData.dsCat.Subfield Where r.TagID = tagid Select r.Subfield & " - " & r.Description).ToArray)
    End Sub

    Private Sub btnInsert_Click(sender As System.Object, e As System.EventArgs) Handles btnInsert.Click
        If lsbSubfield.SelectedItem Is Nothing Then Return
        ' Mid keeps only the first character, the code at the front of the item text.
        RaiseEvent SubfieldSelected(Mid(lsbSubfield.SelectedItem.ToString, 1, 1))
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lsbSubfield_DoubleClick(sender As Object, e As EventArgs) Handles lsbSubfield.DoubleClick
        ' Double-click acts as Insert, so an empty selection is ignored here too.
        btnInsert_Click(Nothing, EventArgs.Empty)
    End Sub
End Class
