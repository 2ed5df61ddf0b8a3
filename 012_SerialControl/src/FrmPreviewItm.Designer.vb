<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPreviewItm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPreviewItm))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DtpExp = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmbCh4 = New System.Windows.Forms.ComboBox()
        Me.CmbCh3 = New System.Windows.Forms.ComboBox()
        Me.CmbCh2 = New System.Windows.Forms.ComboBox()
        Me.TxtCh1 = New System.Windows.Forms.TextBox()
        Me.LblCh1 = New System.Windows.Forms.Label()
        Me.LblCh2 = New System.Windows.Forms.Label()
        Me.LblCh3 = New System.Windows.Forms.Label()
        Me.LblCh4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtEn6 = New System.Windows.Forms.TextBox()
        Me.TxtEn5 = New System.Windows.Forms.TextBox()
        Me.TxtEn4 = New System.Windows.Forms.TextBox()
        Me.TxtEn3 = New System.Windows.Forms.TextBox()
        Me.TxtEn2 = New System.Windows.Forms.TextBox()
        Me.TxtEn1 = New System.Windows.Forms.TextBox()
        Me.LblEn6 = New System.Windows.Forms.Label()
        Me.LblEn5 = New System.Windows.Forms.Label()
        Me.LblEn4 = New System.Windows.Forms.Label()
        Me.LblEn3 = New System.Windows.Forms.Label()
        Me.LblEn2 = New System.Windows.Forms.Label()
        Me.LblEn1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSuccess = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.DtpExp)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Name = "Panel2"
        '
        'DtpExp
        '
        resources.ApplyResources(Me.DtpExp, "DtpExp")
        Me.DtpExp.Name = "DtpExp"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.CmbCh4)
        Me.GroupBox2.Controls.Add(Me.CmbCh3)
        Me.GroupBox2.Controls.Add(Me.CmbCh2)
        Me.GroupBox2.Controls.Add(Me.TxtCh1)
        Me.GroupBox2.Controls.Add(Me.LblCh1)
        Me.GroupBox2.Controls.Add(Me.LblCh2)
        Me.GroupBox2.Controls.Add(Me.LblCh3)
        Me.GroupBox2.Controls.Add(Me.LblCh4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CmbCh4
        '
        resources.ApplyResources(Me.CmbCh4, "CmbCh4")
        Me.CmbCh4.FormattingEnabled = True
        Me.CmbCh4.Name = "CmbCh4"
        '
        'CmbCh3
        '
        resources.ApplyResources(Me.CmbCh3, "CmbCh3")
        Me.CmbCh3.FormattingEnabled = True
        Me.CmbCh3.Name = "CmbCh3"
        '
        'CmbCh2
        '
        resources.ApplyResources(Me.CmbCh2, "CmbCh2")
        Me.CmbCh2.FormattingEnabled = True
        Me.CmbCh2.Name = "CmbCh2"
        '
        'TxtCh1
        '
        resources.ApplyResources(Me.TxtCh1, "TxtCh1")
        Me.TxtCh1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtCh1.Name = "TxtCh1"
        '
        'LblCh1
        '
        resources.ApplyResources(Me.LblCh1, "LblCh1")
        Me.LblCh1.Name = "LblCh1"
        '
        'LblCh2
        '
        resources.ApplyResources(Me.LblCh2, "LblCh2")
        Me.LblCh2.Name = "LblCh2"
        '
        'LblCh3
        '
        resources.ApplyResources(Me.LblCh3, "LblCh3")
        Me.LblCh3.Name = "LblCh3"
        '
        'LblCh4
        '
        resources.ApplyResources(Me.LblCh4, "LblCh4")
        Me.LblCh4.Name = "LblCh4"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TxtEn6)
        Me.GroupBox1.Controls.Add(Me.TxtEn5)
        Me.GroupBox1.Controls.Add(Me.TxtEn4)
        Me.GroupBox1.Controls.Add(Me.TxtEn3)
        Me.GroupBox1.Controls.Add(Me.TxtEn2)
        Me.GroupBox1.Controls.Add(Me.TxtEn1)
        Me.GroupBox1.Controls.Add(Me.LblEn6)
        Me.GroupBox1.Controls.Add(Me.LblEn5)
        Me.GroupBox1.Controls.Add(Me.LblEn4)
        Me.GroupBox1.Controls.Add(Me.LblEn3)
        Me.GroupBox1.Controls.Add(Me.LblEn2)
        Me.GroupBox1.Controls.Add(Me.LblEn1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TxtEn6
        '
        resources.ApplyResources(Me.TxtEn6, "TxtEn6")
        Me.TxtEn6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn6.Name = "TxtEn6"
        '
        'TxtEn5
        '
        resources.ApplyResources(Me.TxtEn5, "TxtEn5")
        Me.TxtEn5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn5.Name = "TxtEn5"
        '
        'TxtEn4
        '
        resources.ApplyResources(Me.TxtEn4, "TxtEn4")
        Me.TxtEn4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn4.Name = "TxtEn4"
        '
        'TxtEn3
        '
        resources.ApplyResources(Me.TxtEn3, "TxtEn3")
        Me.TxtEn3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn3.Name = "TxtEn3"
        '
        'TxtEn2
        '
        resources.ApplyResources(Me.TxtEn2, "TxtEn2")
        Me.TxtEn2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn2.Name = "TxtEn2"
        '
        'TxtEn1
        '
        resources.ApplyResources(Me.TxtEn1, "TxtEn1")
        Me.TxtEn1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtEn1.Name = "TxtEn1"
        '
        'LblEn6
        '
        resources.ApplyResources(Me.LblEn6, "LblEn6")
        Me.LblEn6.Name = "LblEn6"
        '
        'LblEn5
        '
        resources.ApplyResources(Me.LblEn5, "LblEn5")
        Me.LblEn5.Name = "LblEn5"
        '
        'LblEn4
        '
        resources.ApplyResources(Me.LblEn4, "LblEn4")
        Me.LblEn4.Name = "LblEn4"
        '
        'LblEn3
        '
        resources.ApplyResources(Me.LblEn3, "LblEn3")
        Me.LblEn3.Name = "LblEn3"
        '
        'LblEn2
        '
        resources.ApplyResources(Me.LblEn2, "LblEn2")
        Me.LblEn2.Name = "LblEn2"
        '
        'LblEn1
        '
        resources.ApplyResources(Me.LblEn1, "LblEn1")
        Me.LblEn1.Name = "LblEn1"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.BtnSuccess)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Name = "Panel1"
        '
        'BtnSuccess
        '
        resources.ApplyResources(Me.BtnSuccess, "BtnSuccess")
        Me.BtnSuccess.Name = "BtnSuccess"
        Me.BtnSuccess.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmPreviewItm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPreviewItm"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DtpExp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbCh4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCh3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCh2 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCh1 As System.Windows.Forms.TextBox
    Friend WithEvents LblCh1 As System.Windows.Forms.Label
    Friend WithEvents LblCh2 As System.Windows.Forms.Label
    Friend WithEvents LblCh3 As System.Windows.Forms.Label
    Friend WithEvents LblCh4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEn6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtEn5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtEn4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtEn3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtEn2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtEn1 As System.Windows.Forms.TextBox
    Friend WithEvents LblEn6 As System.Windows.Forms.Label
    Friend WithEvents LblEn5 As System.Windows.Forms.Label
    Friend WithEvents LblEn4 As System.Windows.Forms.Label
    Friend WithEvents LblEn3 As System.Windows.Forms.Label
    Friend WithEvents LblEn2 As System.Windows.Forms.Label
    Friend WithEvents LblEn1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSuccess As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
