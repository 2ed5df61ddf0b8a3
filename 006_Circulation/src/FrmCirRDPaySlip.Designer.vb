<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirRDPaySlip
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
        Me.pbimg = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        CType(Me.pbimg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pbimg)
        Me.pnlBackground.Size = New System.Drawing.Size(326, 305)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(69, 20)
        '
        'pbimg
        '
        Me.pbimg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbimg.Image = My.Resources.Resources.no_image
        Me.pbimg.Location = New System.Drawing.Point(2, 2)
        Me.pbimg.Name = "pbimg"
        Me.pbimg.Size = New System.Drawing.Size(322, 301)
        Me.pbimg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbimg.TabIndex = 0
        Me.pbimg.TabStop = False
        '
        'FrmCirRDPaySlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 329)
        Me.Name = "FrmCirRDPaySlip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.pbimg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pbimg As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
