<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInvSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInvSetting))
        Me.btnImage = New System.Windows.Forms.Button()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.rdbPoint = New System.Windows.Forms.RadioButton()
        Me.rdbPath = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgImage = New System.Windows.Forms.OpenFileDialog()
        Me.wbsImage = New System.Windows.Forms.WebBrowser()
        Me.ptbColor = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.ptbColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnImage
        '
        resources.ApplyResources(Me.btnImage, "btnImage")
        Me.btnImage.Name = "btnImage"
        Me.btnImage.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        resources.ApplyResources(Me.btnColor, "btnColor")
        Me.btnColor.Name = "btnColor"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'rdbPoint
        '
        resources.ApplyResources(Me.rdbPoint, "rdbPoint")
        Me.rdbPoint.Name = "rdbPoint"
        Me.rdbPoint.UseVisualStyleBackColor = True
        '
        'rdbPath
        '
        resources.ApplyResources(Me.rdbPath, "rdbPath")
        Me.rdbPath.Checked = True
        Me.rdbPath.Name = "rdbPath"
        Me.rdbPath.TabStop = True
        Me.rdbPath.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnSave, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'dlgImage
        '
        resources.ApplyResources(Me.dlgImage, "dlgImage")
        Me.dlgImage.RestoreDirectory = True
        Me.dlgImage.SupportMultiDottedExtensions = True
        '
        'wbsImage
        '
        Me.wbsImage.AllowWebBrowserDrop = False
        resources.ApplyResources(Me.wbsImage, "wbsImage")
        Me.wbsImage.IsWebBrowserContextMenuEnabled = False
        Me.wbsImage.Name = "wbsImage"
        Me.wbsImage.ScrollBarsEnabled = False
        Me.wbsImage.Url = New System.Uri("", System.UriKind.Relative)
        '
        'ptbColor
        '
        resources.ApplyResources(Me.ptbColor, "ptbColor")
        Me.ptbColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ptbColor.Name = "ptbColor"
        Me.ptbColor.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.wbsImage, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ptbColor, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbPath, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rdbPoint, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnImage, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnColor, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'FrmInvSetting
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInvSetting"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.ptbColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents rdbPoint As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPath As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents dlgImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ptbColor As System.Windows.Forms.PictureBox
    Friend WithEvents wbsImage As System.Windows.Forms.WebBrowser
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
