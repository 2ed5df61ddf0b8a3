''' <summary>
''' Shows caller-supplied time rows in a grid and returns the one the user double-clicks. The
''' constructor copies displaydate and valuesdate from each row of the given table into the grid; a
''' double-click on a data cell stores both cell values in the public fields and closes the dialog
''' with OK.
''' </summary>
Public Class FrmDDSelectTimeSendList

    Public svtimeDisplay As String
    Public svtimeValue As String
    Dim dtsvtime As DataTable

    Public Sub New(dtsvtime As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        Me.dtsvtime = dtsvtime
        ' Add any initialization after the InitializeComponent() call.
        Loaddata()
    End Sub

    Private Sub Loaddata()
        For Each r As DataRow In dtsvtime.Rows
            dgvsvtime.Rows.Add(r("displaydate").ToString, r("valuesdate").ToString)
        Next
    End Sub

    Private Sub dgvsvtime_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvsvtime.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If
        svtimeDisplay = dgvsvtime.CurrentRow.Cells("coldisplay").Value.ToString
        svtimeValue = dgvsvtime.CurrentRow.Cells("colvalue").Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
