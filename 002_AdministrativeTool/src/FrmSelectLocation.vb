''' <summary>
''' The caller reads selectlocation after the dialog closes with OK. Cancel leaves it unchanged.
''' </summary>
Public Class FrmSelectLocation
    Public currentlocation As String
    Public selectlocation As String
    Public dtlocation As DataTable
    Public Sub New(ByVal location As DataTable, ByVal currentlocation As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dtlocation = location
        Me.currentlocation = currentlocation
    End Sub


    Private Sub CirFrmItemholdEditLoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_combo()
    End Sub
    Public Sub load_combo()
        ' Removes only the first row with locationid '99', and removes it from the caller's own
        ' table, because dtlocation holds the same reference.
        Dim rows() As DataRow = If(IsNothing(dtlocation), New DataRow() {}, dtlocation.Select("locationid = '99'"))
        If rows.Count > 0 Then
            dtlocation.Rows.Remove(rows(0))
        End If

        If Not IsNothing(dtlocation) Then
            With cboLocation
                .DataSource = dtlocation
                .DisplayMember = dtlocation.Columns("locationname").ToString
                .ValueMember = dtlocation.Columns("locationid").ToString
            End With
        End If

        ' Set after binding so the list opens on the caller's current location (Mono's ComboBox
        ' compares SelectedValue with the NUMBER column's Decimal unconverted).
        cboLocation.SelectedValue = CDec(currentlocation)
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If IsNothing(cboLocation.SelectedValue) Then Exit Sub
        selectlocation = cboLocation.SelectedValue.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
