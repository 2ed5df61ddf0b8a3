<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDExampic
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbExmpic = New System.Windows.Forms.PictureBox()
        Me.pnlBackground.SuspendLayout()
        CType(Me.pbExmpic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pbExmpic)
        Me.pnlBackground.Size = New System.Drawing.Size(395, 311)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(150, 20)
        '
        'pbExmpic
        '
        Me.pbExmpic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbExmpic.Location = New System.Drawing.Point(0, 4)
        Me.pbExmpic.Name = "pbExmpic"
        Me.pbExmpic.Size = New System.Drawing.Size(393, 307)
        Me.pbExmpic.TabIndex = 0
        Me.pbExmpic.TabStop = False
        '
        'FrmDDExampic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 335)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmDDExampic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.pbExmpic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbExmpic As System.Windows.Forms.PictureBox
End Class
