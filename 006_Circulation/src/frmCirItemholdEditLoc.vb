' Offers the rows of a location table from the caller in a combo box, with the caller's current
' location id preselected. Save puts the chosen id in selectlocation and sets DialogResult OK.
' Cancel sets DialogResult Cancel, which leaves selectlocation as it was.
Imports BelsaVik
Imports System.Resources
Public Class FrmCirItemholdEditLoc
    Public currentlocation As String
    Public selectlocation As String
    Public dtlocation As DataTable

    Sub New(ByVal location As DataTable, ByVal currentlocation As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dtlocation = location
        Me.currentlocation = currentlocation
    End Sub

    Private Sub CirFrmItemholdEditLoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        load_combo()
    End Sub
    Public Sub load_combo()
        Dim row() As DataRow
        ' Only the first row with id '99' is removed. Because DataTable is a reference type, the
        ' caller's table loses that row as well.
        row = dtlocation.Select("locationid = '99'")
        If row.Count > 0 Then
            dtlocation.Rows.Remove(row(0))
        End If
        If IsNothing(dtlocation) = False Then
            With cboLocation
                .DataSource = dtlocation
                .DisplayMember = dtlocation.Columns("locationnamethai").ToString
                .ValueMember = dtlocation.Columns("locationid").ToString
            End With
        End If
        cboLocation.SelectedValue = currentlocation
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Without a selection, Save returns early and the dialog stays open.
        If cboLocation.SelectedValue Is Nothing Then Exit Sub
        selectlocation = cboLocation.SelectedValue.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
