''' <summary>
''' Picks the document-delivery point (lib_ddlocation) a patron's items are sent to (UCUser).
''' </summary>
Public Class FrmPTDDLocation
    Inherits BelsaVik._inheritForm

    Private WithEvents lstLocation As New ListBox With {.Dock = DockStyle.Fill, .Name = "lstLocation"}
    Private WithEvents btnOk As New Button With {.Dock = DockStyle.Bottom, .Height = 32, .Name = "btnOk", .Text = "ตกลง"}
    Public ddlocationid As String = ""
    Public ddlocationname As String = ""

    Public Sub New()
        Text = "จุดบริการ Document Delivery"
        ClientSize = New Size(360, 320)
        StartPosition = FormStartPosition.CenterParent
        pnlBackground.Controls.Add(lstLocation)
        pnlBackground.Controls.Add(btnOk)
        lstLocation.DataSource = (New BelsaVik.Database.DbExecute).GetRows("select ddlocationid, ddlocationname from lib_ddlocation where ddlocationstatus = 1 order by ddlocationname")
        lstLocation.ValueMember = "ddlocationid"
        lstLocation.DisplayMember = "ddlocationname"
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click, lstLocation.DoubleClick
        If lstLocation.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดเลือกจุดบริการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ddlocationid = lstLocation.SelectedValue.ToString
        ddlocationname = lstLocation.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
