' Lets the user pick one active location from a grid and hands the choice back to the caller. The
' constructor queries active rows, excluding id '0', once into a DataTable, and the grid is always
' filled from that cached table; Enter in the search box filters it in memory rather than querying
' again. Double-clicking a row sets the public id and name fields and closes the dialog with OK,
' so callers should read those fields only after ShowDialog returns OK.
Imports BelsaVik.Database

Public Class FrmCirDDLocation

    Const FormID As Integer = 46
    Dim dtddlocataion As New DataTable
    Public ddlocationid As String
    Public ddlocationname As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        txtSearch.Select()
        Load_DDLocation()
    End Sub

    Public Sub Load_DDLocation()
        dtddlocataion = New DataTable
        Dim sql As String = " select ddlocationid, ddlocationname from lib_ddlocation where ddlocationstatus = 1 and ddlocationid <> '0' order by ddlocationname"
        Dim db As New DbExecute
        dtddlocataion = db.GetRows(sql)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "0") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Show_DDlocation()
    End Sub

    Sub Show_DDlocation()
        dgvDDlocation.Rows.Clear()
        If dtddlocataion.Rows.Count > 0 Then
            For Each r As DataRow In dtddlocataion.Rows
                dgvDDlocation.Rows.Add(r("DDLOCATIONNAME").ToString, r("DDLOCATIONID").ToString)
            Next
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSearch.Text.Trim <> "" Then
                dosearch(txtSearch.Text.Trim)
            Else
                ' An empty search box restores the full cached list.
                Show_DDlocation()
            End If
        End If
    End Sub

    Private Sub dosearch(val As String)
        Dim safeVal As New System.Text.StringBuilder
        For Each ch As Char In val
            ' Escapes the value for a DataTable.Select LIKE filter: brackets, * and % are wrapped
            ' in brackets so they match literally, and single quotes are doubled so they cannot
            ' end the literal; "50%" becomes "50[%]".
            If "[]*%".IndexOf(ch) >= 0 Then
                safeVal.Append("[" & ch & "]")
            ElseIf ch = "'"c Then
                safeVal.Append("''")
            Else
                safeVal.Append(ch)
            End If
        Next
        Dim dr() As DataRow = dtddlocataion.Select("ddlocationname like '%" + safeVal.ToString + "%'")
        dgvDDlocation.Rows.Clear()
        If dr.Count > 0 Then
            For Each r As DataRow In dr
                dgvDDlocation.Rows.Add(r("DDLOCATIONNAME").ToString, r("DDLOCATIONID").ToString)
            Next
        End If
    End Sub

    Private Sub dgvDDlocation_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDDlocation.CellDoubleClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Return
        End If
        ddlocationid = dgvDDlocation.CurrentRow.Cells("colddlocationid").Value.ToString
        ddlocationname = dgvDDlocation.CurrentRow.Cells("colddlocationname").Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
