<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintMarcFrm
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Size = New System.Drawing.Size(618, 472)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(397, 20)
        Me.lblTitle.Text = "พิมพ์ระเบียนบรรณานุกรม"
        '
        'PrintMarcFrm
        '
        Me.ClientSize = New System.Drawing.Size(622, 496)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimizeBox = False
        Me.Name = "PrintMarcFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "พิมพ์ระเบียนบรรณานุกรม"
        Me.ResumeLayout(False)

    End Sub
End Class
