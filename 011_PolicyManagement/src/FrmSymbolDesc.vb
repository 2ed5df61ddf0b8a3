''' <summary>
''' Explains the symbols of a toolbar: the caller adds each button's image with what it does, then
''' shows the dialog.
''' </summary>
Public Class FrmSymbolDesc
    Inherits BelsaVik._inheritForm

    Friend ReadOnly dgvSymbol As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False,
        .ColumnHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .Name = "dgvSymbol",
        .CellBorderStyle = DataGridViewCellBorderStyle.None, .RowTemplate = New DataGridViewRow With {.Height = 30}}
    Private ReadOnly btnOK As New Button With {.Name = "btnOK", .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New()
        Text = getMessage("คำอธิบายสัญลักษณ์")
        Size = New Size(360, 320)
        StartPosition = FormStartPosition.CenterParent
        AllowResize = False
        dgvSymbol.Columns.Add(New DataGridViewImageColumn With {.Name = "ColImage", .FillWeight = 15, .ImageLayout = DataGridViewImageCellLayout.Zoom})
        dgvSymbol.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ColDesc", .FillWeight = 85})
        btnOK.Text = getMessage("ตกลง")
        pnlBackground.Controls.Add(dgvSymbol)
        pnlBackground.Controls.Add(btnOK)
        AddHandler btnOK.Click, Sub() Close()
    End Sub

    Public Sub Add(ByVal image As Image, ByVal description As String)
        dgvSymbol.Rows.Add(If(image, New Bitmap(1, 1)), description)
    End Sub
End Class
