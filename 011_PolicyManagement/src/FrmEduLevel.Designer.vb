<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEduLevel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEduLevel))
        Me.pnlEdulevel = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblEduLevelInitTH = New System.Windows.Forms.Label()
        Me.txtEduLevelTH = New System.Windows.Forms.TextBox()
        Me.txtEduLevelEng = New System.Windows.Forms.TextBox()
        Me.btnEduLevelSave = New System.Windows.Forms.Button()
        Me.btnEduLevelClose = New System.Windows.Forms.Button()
        Me.txtEduLevelInitTH = New System.Windows.Forms.TextBox()
        Me.lblEduLevelInitEng = New System.Windows.Forms.Label()
        Me.txtEduLevelInitEng = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlEdulevel.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlEdulevel)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlEdulevel
        '
        Me.pnlEdulevel.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.pnlEdulevel, "pnlEdulevel")
        Me.pnlEdulevel.Name = "pnlEdulevel"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblEduLevelInitTH, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEduLevelTH, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEduLevelEng, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.btnEduLevelSave, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.btnEduLevelClose, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEduLevelInitTH, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblEduLevelInitEng, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEduLevelInitEng, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 3, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'lblEduLevelInitTH
        '
        resources.ApplyResources(Me.lblEduLevelInitTH, "lblEduLevelInitTH")
        Me.lblEduLevelInitTH.Name = "lblEduLevelInitTH"
        '
        'txtEduLevelTH
        '
        Me.txtEduLevelTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtEduLevelTH, 2)
        resources.ApplyResources(Me.txtEduLevelTH, "txtEduLevelTH")
        Me.txtEduLevelTH.Name = "txtEduLevelTH"
        Me.txtEduLevelTH.ReadOnly = True
        '
        'txtEduLevelEng
        '
        Me.txtEduLevelEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtEduLevelEng, 2)
        resources.ApplyResources(Me.txtEduLevelEng, "txtEduLevelEng")
        Me.txtEduLevelEng.Name = "txtEduLevelEng"
        Me.txtEduLevelEng.ReadOnly = True
        '
        'btnEduLevelSave
        '
        resources.ApplyResources(Me.btnEduLevelSave, "btnEduLevelSave")
        Me.btnEduLevelSave.Name = "btnEduLevelSave"
        Me.btnEduLevelSave.UseVisualStyleBackColor = True
        '
        'btnEduLevelClose
        '
        resources.ApplyResources(Me.btnEduLevelClose, "btnEduLevelClose")
        Me.btnEduLevelClose.Name = "btnEduLevelClose"
        Me.btnEduLevelClose.UseVisualStyleBackColor = True
        '
        'txtEduLevelInitTH
        '
        Me.txtEduLevelInitTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtEduLevelInitTH, 2)
        resources.ApplyResources(Me.txtEduLevelInitTH, "txtEduLevelInitTH")
        Me.txtEduLevelInitTH.Name = "txtEduLevelInitTH"
        Me.txtEduLevelInitTH.ReadOnly = True
        '
        'lblEduLevelInitEng
        '
        resources.ApplyResources(Me.lblEduLevelInitEng, "lblEduLevelInitEng")
        Me.lblEduLevelInitEng.Name = "lblEduLevelInitEng"
        '
        'txtEduLevelInitEng
        '
        Me.txtEduLevelInitEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtEduLevelInitEng, 2)
        resources.ApplyResources(Me.txtEduLevelInitEng, "txtEduLevelInitEng")
        Me.txtEduLevelInitEng.Name = "txtEduLevelInitEng"
        Me.txtEduLevelInitEng.ReadOnly = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Name = "Label16"
        '
        'FrmEduLevel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmEduLevel"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlEdulevel.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEdulevel As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblEduLevelInitTH As System.Windows.Forms.Label
    Friend WithEvents txtEduLevelTH As System.Windows.Forms.TextBox
    Friend WithEvents txtEduLevelEng As System.Windows.Forms.TextBox
    Friend WithEvents btnEduLevelSave As System.Windows.Forms.Button
    Friend WithEvents btnEduLevelClose As System.Windows.Forms.Button
    Friend WithEvents txtEduLevelInitTH As System.Windows.Forms.TextBox
    Friend WithEvents lblEduLevelInitEng As System.Windows.Forms.Label
    Friend WithEvents txtEduLevelInitEng As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
