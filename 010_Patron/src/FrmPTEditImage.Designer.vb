<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTEditImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPTEditImage))
        Me.lblOriginalPic = New System.Windows.Forms.Label()
        Me.lblNewPic = New System.Windows.Forms.Label()
        Me.TBresize = New System.Windows.Forms.TrackBar()
        Me.btnCropSave = New System.Windows.Forms.Button()
        Me.PBPreview = New System.Windows.Forms.PictureBox()
        Me.PBCrop = New System.Windows.Forms.PictureBox()
        Me.pnlBackground.SuspendLayout()
        CType(Me.TBresize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBCrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.btnCropSave)
        Me.pnlBackground.Controls.Add(Me.TBresize)
        Me.pnlBackground.Controls.Add(Me.lblNewPic)
        Me.pnlBackground.Controls.Add(Me.lblOriginalPic)
        Me.pnlBackground.Controls.Add(Me.PBPreview)
        Me.pnlBackground.Controls.Add(Me.PBCrop)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'lblOriginalPic
        '
        resources.ApplyResources(Me.lblOriginalPic, "lblOriginalPic")
        Me.lblOriginalPic.Name = "lblOriginalPic"
        '
        'lblNewPic
        '
        resources.ApplyResources(Me.lblNewPic, "lblNewPic")
        Me.lblNewPic.Name = "lblNewPic"
        '
        'TBresize
        '
        resources.ApplyResources(Me.TBresize, "TBresize")
        Me.TBresize.LargeChange = 1
        Me.TBresize.Name = "TBresize"
        Me.TBresize.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'btnCropSave
        '
        resources.ApplyResources(Me.btnCropSave, "btnCropSave")
        Me.btnCropSave.Name = "btnCropSave"
        Me.btnCropSave.UseVisualStyleBackColor = True
        '
        'PBPreview
        '
        resources.ApplyResources(Me.PBPreview, "PBPreview")
        Me.PBPreview.Image = My.Resources.Resources.User
        Me.PBPreview.Name = "PBPreview"
        Me.PBPreview.TabStop = False
        '
        'PBCrop
        '
        resources.ApplyResources(Me.PBCrop, "PBCrop")
        Me.PBCrop.Name = "PBCrop"
        Me.PBCrop.TabStop = False
        '
        'FrmPTEditImage
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPTEditImage"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.TBresize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBCrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCropSave As System.Windows.Forms.Button
    Friend WithEvents TBresize As System.Windows.Forms.TrackBar
    Friend WithEvents lblNewPic As System.Windows.Forms.Label
    Friend WithEvents lblOriginalPic As System.Windows.Forms.Label
    Friend WithEvents PBPreview As System.Windows.Forms.PictureBox
    Friend WithEvents PBCrop As System.Windows.Forms.PictureBox
End Class
