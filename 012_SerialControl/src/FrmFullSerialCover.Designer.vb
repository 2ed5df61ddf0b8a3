<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFullSerialCover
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFullSerialCover))
        Me.ptbCover = New System.Windows.Forms.PictureBox
        Me.bgwCover = New System.ComponentModel.BackgroundWorker
        Me.pnlBackground.SuspendLayout()
        CType(Me.ptbCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.ptbCover)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'ptbCover
        '
        Me.ptbCover.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ptbCover, "ptbCover")
        Me.ptbCover.Image = My.Resources.Resources.loading
        Me.ptbCover.Name = "ptbCover"
        Me.ptbCover.TabStop = False
        '
        'bgwCover
        '
        Me.bgwCover.WorkerReportsProgress = True
        Me.bgwCover.WorkerSupportsCancellation = True
        '
        'FrmFullBookCover
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmFullBookCover"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.ptbCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ptbCover As System.Windows.Forms.PictureBox
    Friend WithEvents bgwCover As System.ComponentModel.BackgroundWorker

End Class
