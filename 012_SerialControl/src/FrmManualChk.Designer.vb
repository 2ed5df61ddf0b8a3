<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmManualChk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmManualChk))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPattern = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblL6 = New System.Windows.Forms.Label()
        Me.lblL5 = New System.Windows.Forms.Label()
        Me.lblL4 = New System.Windows.Forms.Label()
        Me.lblL3 = New System.Windows.Forms.Label()
        Me.txtEnum6 = New System.Windows.Forms.TextBox()
        Me.txtEnum5 = New System.Windows.Forms.TextBox()
        Me.txtEnum4 = New System.Windows.Forms.TextBox()
        Me.txtEnum3 = New System.Windows.Forms.TextBox()
        Me.txtEnum2 = New System.Windows.Forms.TextBox()
        Me.txtEnum1 = New System.Windows.Forms.TextBox()
        Me.lblL2 = New System.Windows.Forms.Label()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblC1mess = New System.Windows.Forms.Label()
        Me.txtChro1 = New System.Windows.Forms.TextBox()
        Me.cmbChro4 = New System.Windows.Forms.ComboBox()
        Me.cmbChro3 = New System.Windows.Forms.ComboBox()
        Me.cmbChro2 = New System.Windows.Forms.ComboBox()
        Me.lblC4 = New System.Windows.Forms.Label()
        Me.lblC3 = New System.Windows.Forms.Label()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.txtPattern)
        Me.Panel1.Controls.Add(Me.txtTitle)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Name = "Panel1"
        '
        'txtPattern
        '
        resources.ApplyResources(Me.txtPattern, "txtPattern")
        Me.txtPattern.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPattern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPattern.Name = "txtPattern"
        Me.txtPattern.ReadOnly = True
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.lblL6)
        Me.GroupBox1.Controls.Add(Me.lblL5)
        Me.GroupBox1.Controls.Add(Me.lblL4)
        Me.GroupBox1.Controls.Add(Me.lblL3)
        Me.GroupBox1.Controls.Add(Me.txtEnum6)
        Me.GroupBox1.Controls.Add(Me.txtEnum5)
        Me.GroupBox1.Controls.Add(Me.txtEnum4)
        Me.GroupBox1.Controls.Add(Me.txtEnum3)
        Me.GroupBox1.Controls.Add(Me.txtEnum2)
        Me.GroupBox1.Controls.Add(Me.txtEnum1)
        Me.GroupBox1.Controls.Add(Me.lblL2)
        Me.GroupBox1.Controls.Add(Me.lblL1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblL6
        '
        resources.ApplyResources(Me.lblL6, "lblL6")
        Me.lblL6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL6.Name = "lblL6"
        '
        'lblL5
        '
        resources.ApplyResources(Me.lblL5, "lblL5")
        Me.lblL5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL5.Name = "lblL5"
        '
        'lblL4
        '
        resources.ApplyResources(Me.lblL4, "lblL4")
        Me.lblL4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL4.Name = "lblL4"
        '
        'lblL3
        '
        resources.ApplyResources(Me.lblL3, "lblL3")
        Me.lblL3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL3.Name = "lblL3"
        '
        'txtEnum6
        '
        resources.ApplyResources(Me.txtEnum6, "txtEnum6")
        Me.txtEnum6.Name = "txtEnum6"
        '
        'txtEnum5
        '
        resources.ApplyResources(Me.txtEnum5, "txtEnum5")
        Me.txtEnum5.Name = "txtEnum5"
        '
        'txtEnum4
        '
        resources.ApplyResources(Me.txtEnum4, "txtEnum4")
        Me.txtEnum4.Name = "txtEnum4"
        '
        'txtEnum3
        '
        resources.ApplyResources(Me.txtEnum3, "txtEnum3")
        Me.txtEnum3.Name = "txtEnum3"
        '
        'txtEnum2
        '
        resources.ApplyResources(Me.txtEnum2, "txtEnum2")
        Me.txtEnum2.Name = "txtEnum2"
        '
        'txtEnum1
        '
        resources.ApplyResources(Me.txtEnum1, "txtEnum1")
        Me.txtEnum1.Name = "txtEnum1"
        '
        'lblL2
        '
        resources.ApplyResources(Me.lblL2, "lblL2")
        Me.lblL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2.Name = "lblL2"
        '
        'lblL1
        '
        resources.ApplyResources(Me.lblL1, "lblL1")
        Me.lblL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1.Name = "lblL1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.lblC1mess)
        Me.GroupBox2.Controls.Add(Me.txtChro1)
        Me.GroupBox2.Controls.Add(Me.cmbChro4)
        Me.GroupBox2.Controls.Add(Me.cmbChro3)
        Me.GroupBox2.Controls.Add(Me.cmbChro2)
        Me.GroupBox2.Controls.Add(Me.lblC4)
        Me.GroupBox2.Controls.Add(Me.lblC3)
        Me.GroupBox2.Controls.Add(Me.lblC2)
        Me.GroupBox2.Controls.Add(Me.lblC1)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblC1mess
        '
        resources.ApplyResources(Me.lblC1mess, "lblC1mess")
        Me.lblC1mess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1mess.Name = "lblC1mess"
        '
        'txtChro1
        '
        resources.ApplyResources(Me.txtChro1, "txtChro1")
        Me.txtChro1.Name = "txtChro1"
        '
        'cmbChro4
        '
        resources.ApplyResources(Me.cmbChro4, "cmbChro4")
        Me.cmbChro4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChro4.FormattingEnabled = True
        Me.cmbChro4.Name = "cmbChro4"
        '
        'cmbChro3
        '
        resources.ApplyResources(Me.cmbChro3, "cmbChro3")
        Me.cmbChro3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChro3.FormattingEnabled = True
        Me.cmbChro3.Name = "cmbChro3"
        '
        'cmbChro2
        '
        resources.ApplyResources(Me.cmbChro2, "cmbChro2")
        Me.cmbChro2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChro2.FormattingEnabled = True
        Me.cmbChro2.Name = "cmbChro2"
        '
        'lblC4
        '
        resources.ApplyResources(Me.lblC4, "lblC4")
        Me.lblC4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC4.Name = "lblC4"
        '
        'lblC3
        '
        resources.ApplyResources(Me.lblC3, "lblC3")
        Me.lblC3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC3.Name = "lblC3"
        '
        'lblC2
        '
        resources.ApplyResources(Me.lblC2, "lblC2")
        Me.lblC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC2.Name = "lblC2"
        '
        'lblC1
        '
        resources.ApplyResources(Me.lblC1, "lblC1")
        Me.lblC1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1.Name = "lblC1"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Name = "Label38"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'FrmManualChk
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmManualChk"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPattern As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblL6 As System.Windows.Forms.Label
    Friend WithEvents lblL5 As System.Windows.Forms.Label
    Friend WithEvents lblL4 As System.Windows.Forms.Label
    Friend WithEvents lblL3 As System.Windows.Forms.Label
    Friend WithEvents txtEnum6 As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum5 As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEnum1 As System.Windows.Forms.TextBox
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblC1mess As System.Windows.Forms.Label
    Friend WithEvents txtChro1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbChro4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChro3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChro2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC4 As System.Windows.Forms.Label
    Friend WithEvents lblC3 As System.Windows.Forms.Label
    Friend WithEvents lblC2 As System.Windows.Forms.Label
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button

End Class
