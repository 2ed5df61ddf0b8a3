' Lists delivery points from ResourceDelivery.Load_ddpoint in a grid. The double-clicked point is
' returned through selectpointid and selectpointname, with DialogResult OK.
Imports BelsaVik

Public Class FrmCirRDselectpoint
    Public selectpointid As String
    Public selectpointname As String
    Public selectlocation As String
    Public dtlocation As DataTable


    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub loadpoint()
        Dim res As New ResourceDelivery
        Dim dt As DataTable
        dt = res.Load_ddpoint

        If IsNothing(dt) Then Exit Sub

        For Each dr As DataRow In dt.Rows
            ' Cells are filled by position, name first and then id, so this order must match the
            ' grid's column order. The rows are never cleared, so calling loadpoint again adds
            ' duplicates.
            dgvpoint.Rows.Add(dr.Item("pointname").ToString, dr.Item("Pointid").ToString)
        Next

    End Sub

    Private Sub FrmCirRDselectpoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        loadpoint()

    End Sub

    Private Sub dgvpoint_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvpoint.CellDoubleClick
        ' An index of -1 means a header cell was clicked, which holds no point.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Try
            selectpointid = dgvpoint.Rows(e.RowIndex).Cells("colPointid").Value.ToString
            selectpointname = dgvpoint.Rows(e.RowIndex).Cells("colPointname").Value.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK


        Catch ex As Exception

        End Try
    End Sub
End Class
