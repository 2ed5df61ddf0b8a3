' Presents a dialog for choosing a service point at a location and, for delivery-type points, a
' delivery round, then hands the choice back through the public pointid, pointname, ddsenddate and
' ddsendtime fields. Refresh fills the point combo box through ShowPoint and then runs the
' selection handler itself. The selection handler looks up the point's type in dtpoint, stores it
' in lbPointtypename.Tag and, for type 2, fills the round grid through ShowTime. Saving and
' double-clicking read that Tag, so they depend on the handler having run for the current point.
Imports System.Threading
Imports BelsaVik
Public Class FrmCirRDEditPointTime : Inherits _inheritForm
    Const FormID As Integer = 39
    Dim strSQL As String
    Public dtgroup As DataTable
    Public locationid As String
    Public pointid As String
    Public pointname As String
    Public ddsenddate As String
    Public ddsendtime As String
    Private dtpoint As New DataTable
    Private dtlocationSvtime As DataTable

    Public Sub New(ByVal locationid As String, Optional ByVal pointid As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.locationid = locationid
        Me.pointid = pointid
        Call CirUtil.TimeServer()
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()

        ShowPoint()
        ' Runs the handler directly so the preselected point's type and rounds load without the
        ' user touching the combo box.
        cbopoint_SelectionChangeCommitted(cbopoint, New EventArgs)
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' "0" is the placeholder row that ShowPoint appends, so it means no point was picked.
            If cbopoint.SelectedValue.ToString = "0" Then
                MessageBox.Show("กรุณาเลือกจุดบริการ")
                Exit Sub
            End If

            If lbPointtypename.Tag.ToString = "2" AndAlso dgvSenddate.RowCount = 0 Then
                MessageBox.Show("กรุณาเลือกสาขา/รอบการจัดส่ง")
                Exit Sub
            Else
                ' Type 1 is served at once, so no send date or time is returned.
                If lbPointtypename.Tag.ToString = "1" Then 'ถ้าเป็น point warehous คือให้บริการทันที
                    ddsenddate = ""
                    ddsendtime = ""
                Else 'delivery on time
                    ' The cell holds the raw rounddate text: the part before the first space
                    ' becomes the date and the next part becomes the time.
                    Dim arrDate As String() = dgvSenddate.CurrentRow.Cells.Item("coldateval").Value.ToString.Split(" ")
                    ddsenddate = arrDate(0)
                    ddsendtime = arrDate(1)
                End If
            End If
            pointname = cbopoint.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub dgvSenddate_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSenddate.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Try
            If lbPointtypename.Tag.ToString = "1" Then 'ถ้าเป็น point warehous คือให้บริการทันที
                ddsenddate = ""
                ddsendtime = ""
            Else 'delivery on time
                Dim arrDate As String() = dgvSenddate.CurrentRow.Cells.Item("coldateval").Value.ToString.Split(" ")
                ddsenddate = arrDate(0)
                ddsendtime = arrDate(1)
            End If
            pointname = cbopoint.Text
        Catch ex As Exception

        End Try
        ' Closes the dialog whenever pointid is non-empty, even if reading the round above failed.
        If pointid <> "" Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cbopoint_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbopoint.SelectionChangeCommitted
        pointid = cbopoint.SelectedValue.ToString

        Try
            ' Finds dtpoint rows whose pointid matches and reads pointtype as Int16; if none
            ' match, types(0) throws and error step 4 is shown.
            Dim types = (From tyID In dtpoint Where tyID.Item("pointid").ToString = pointid Select tyID.Field(Of Int16)("pointtype")).ToList
            ' Tag takes the Int16 itself, and its ToString gives "1" or "2" for the later checks.
            lbPointtypename.Tag = types(0)
            If types(0).ToString = "2" Then
                lbPointtypename.Text = "Delivery on time"
                ShowTime(locationid, pointid)
            ElseIf types(0).ToString = "1" Then
                lbPointtypename.Text = "Put on point"
                dgvSenddate.Rows.Clear()
                lbPointtypename.Tag = "1"
                btnSave.Select()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 4, "1") & vbNewLine & ex.Message)
        End Try

    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub ShowPoint()
        Try
            Dim _dalRsDelivery = New ResourceDelivery()
            dtpoint = _dalRsDelivery.GetPointShow(locationid)
            If Not IsNothing(dtpoint) Then
                ' Appends a placeholder row with pointid 0 so the combo box can show an unselected
                ' state.
                dtpoint.Rows.Add(0, "โปรดระบุ")
                cbopoint.DataSource = dtpoint
                cbopoint.ValueMember = "pointid"
                cbopoint.DisplayMember = "pointname"
                ' An empty or "0" pointid selects the placeholder; any other value must parse as
                ' an integer.
                cbopoint.SelectedValue = If(pointid = "0" OrElse pointid = "", 0, CInt(pointid))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbNewLine & ex.Message)
        End Try
    End Sub
    Private Sub ShowTime(ByVal locationid As String, ByVal pointid As String)
        Dim dt As New DataTable
        ' Clears old rounds first, so on an error the grid is left empty rather than holding
        ' another point's rounds.
        dgvSenddate.Rows.Clear()
        Try
            Dim _dalRsDelivery = New ResourceDelivery()
            dt = _dalRsDelivery.GetPointTimeShow(locationid, pointid)
            For Each r As DataRow In dt.Rows
                Dim arrDate As String() = r.Item("rounddate").ToString.Split(" ")
                ' The first cell shows the date as "dd MMM yyyy" in the UI culture plus the
                ' formatted time; the second keeps the raw rounddate string.
                dgvSenddate.Rows.Add(CDate(BelsaVik.Dates.DateTime.to_ShortDate(arrDate(0))).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) & " " & BelsaVik.Dates.DateTime.to_LongTime(arrDate(1)), r("rounddate").ToString)
            Next
            dgvSenddate.Refresh()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 3, "1") & vbNewLine & ex.Message)
        End Try
    End Sub
End Class
