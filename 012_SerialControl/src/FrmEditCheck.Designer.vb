<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditCheck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditCheck))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtE6V = New System.Windows.Forms.TextBox()
        Me.txtE5V = New System.Windows.Forms.TextBox()
        Me.txtE4V = New System.Windows.Forms.TextBox()
        Me.txtE3V = New System.Windows.Forms.TextBox()
        Me.txtE2V = New System.Windows.Forms.TextBox()
        Me.txtE1V = New System.Windows.Forms.TextBox()
        Me.lblE6L = New System.Windows.Forms.Label()
        Me.lblE5L = New System.Windows.Forms.Label()
        Me.lblE4L = New System.Windows.Forms.Label()
        Me.lblE3L = New System.Windows.Forms.Label()
        Me.lblE2L = New System.Windows.Forms.Label()
        Me.lblE1L = New System.Windows.Forms.Label()
        Me.lblC1L = New System.Windows.Forms.Label()
        Me.lblC2L = New System.Windows.Forms.Label()
        Me.lblC3L = New System.Windows.Forms.Label()
        Me.dtpExp = New System.Windows.Forms.DateTimePicker()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.chkChange = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblC4L = New System.Windows.Forms.Label()
        Me.txtC1V = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtC2V = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtC4V = New System.Windows.Forms.TextBox()
        Me.txtC3V = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.chkChange)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.txtE6V)
        Me.GroupBox1.Controls.Add(Me.txtE5V)
        Me.GroupBox1.Controls.Add(Me.txtE4V)
        Me.GroupBox1.Controls.Add(Me.txtE3V)
        Me.GroupBox1.Controls.Add(Me.txtE2V)
        Me.GroupBox1.Controls.Add(Me.txtE1V)
        Me.GroupBox1.Controls.Add(Me.lblE6L)
        Me.GroupBox1.Controls.Add(Me.lblE5L)
        Me.GroupBox1.Controls.Add(Me.lblE4L)
        Me.GroupBox1.Controls.Add(Me.lblE3L)
        Me.GroupBox1.Controls.Add(Me.lblE2L)
        Me.GroupBox1.Controls.Add(Me.lblE1L)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtE6V
        '
        resources.ApplyResources(Me.txtE6V, "txtE6V")
        Me.txtE6V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE6V.Name = "txtE6V"
        '
        'txtE5V
        '
        resources.ApplyResources(Me.txtE5V, "txtE5V")
        Me.txtE5V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE5V.Name = "txtE5V"
        '
        'txtE4V
        '
        resources.ApplyResources(Me.txtE4V, "txtE4V")
        Me.txtE4V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE4V.Name = "txtE4V"
        '
        'txtE3V
        '
        resources.ApplyResources(Me.txtE3V, "txtE3V")
        Me.txtE3V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE3V.Name = "txtE3V"
        '
        'txtE2V
        '
        resources.ApplyResources(Me.txtE2V, "txtE2V")
        Me.txtE2V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE2V.Name = "txtE2V"
        '
        'txtE1V
        '
        resources.ApplyResources(Me.txtE1V, "txtE1V")
        Me.txtE1V.BackColor = System.Drawing.SystemColors.Info
        Me.txtE1V.Name = "txtE1V"
        '
        'lblE6L
        '
        resources.ApplyResources(Me.lblE6L, "lblE6L")
        Me.lblE6L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE6L.Name = "lblE6L"
        '
        'lblE5L
        '
        resources.ApplyResources(Me.lblE5L, "lblE5L")
        Me.lblE5L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE5L.Name = "lblE5L"
        '
        'lblE4L
        '
        resources.ApplyResources(Me.lblE4L, "lblE4L")
        Me.lblE4L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE4L.Name = "lblE4L"
        '
        'lblE3L
        '
        resources.ApplyResources(Me.lblE3L, "lblE3L")
        Me.lblE3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE3L.Name = "lblE3L"
        '
        'lblE2L
        '
        resources.ApplyResources(Me.lblE2L, "lblE2L")
        Me.lblE2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE2L.Name = "lblE2L"
        '
        'lblE1L
        '
        resources.ApplyResources(Me.lblE1L, "lblE1L")
        Me.lblE1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblE1L.Name = "lblE1L"
        '
        'lblC1L
        '
        resources.ApplyResources(Me.lblC1L, "lblC1L")
        Me.lblC1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1L.Name = "lblC1L"
        '
        'lblC2L
        '
        resources.ApplyResources(Me.lblC2L, "lblC2L")
        Me.lblC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC2L.Name = "lblC2L"
        '
        'lblC3L
        '
        resources.ApplyResources(Me.lblC3L, "lblC3L")
        Me.lblC3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC3L.Name = "lblC3L"
        '
        'dtpExp
        '
        resources.ApplyResources(Me.dtpExp, "dtpExp")
        Me.dtpExp.Name = "dtpExp"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'chkChange
        '
        resources.ApplyResources(Me.chkChange, "chkChange")
        Me.chkChange.Name = "chkChange"
        Me.chkChange.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblC4L
        '
        resources.ApplyResources(Me.lblC4L, "lblC4L")
        Me.lblC4L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC4L.Name = "lblC4L"
        '
        'txtC1V
        '
        resources.ApplyResources(Me.txtC1V, "txtC1V")
        Me.txtC1V.BackColor = System.Drawing.SystemColors.Info
        Me.txtC1V.Name = "txtC1V"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.dtpExp)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtC2V
        '
        resources.ApplyResources(Me.txtC2V, "txtC2V")
        Me.txtC2V.BackColor = System.Drawing.SystemColors.Info
        Me.txtC2V.Name = "txtC2V"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.txtC4V)
        Me.GroupBox2.Controls.Add(Me.txtC3V)
        Me.GroupBox2.Controls.Add(Me.txtC2V)
        Me.GroupBox2.Controls.Add(Me.txtC1V)
        Me.GroupBox2.Controls.Add(Me.lblC4L)
        Me.GroupBox2.Controls.Add(Me.lblC3L)
        Me.GroupBox2.Controls.Add(Me.lblC2L)
        Me.GroupBox2.Controls.Add(Me.lblC1L)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtC4V
        '
        resources.ApplyResources(Me.txtC4V, "txtC4V")
        Me.txtC4V.BackColor = System.Drawing.SystemColors.Info
        Me.txtC4V.Name = "txtC4V"
        '
        'txtC3V
        '
        resources.ApplyResources(Me.txtC3V, "txtC3V")
        Me.txtC3V.BackColor = System.Drawing.SystemColors.Info
        Me.txtC3V.Name = "txtC3V"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmEditCheck
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MinimizeBox = False
        Me.Name = "FrmEditCheck"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtE6V As System.Windows.Forms.TextBox
    Friend WithEvents txtE5V As System.Windows.Forms.TextBox
    Friend WithEvents txtE4V As System.Windows.Forms.TextBox
    Friend WithEvents txtE3V As System.Windows.Forms.TextBox
    Friend WithEvents txtE2V As System.Windows.Forms.TextBox
    Friend WithEvents txtE1V As System.Windows.Forms.TextBox
    Friend WithEvents lblE6L As System.Windows.Forms.Label
    Friend WithEvents lblE5L As System.Windows.Forms.Label
    Friend WithEvents lblE4L As System.Windows.Forms.Label
    Friend WithEvents lblE3L As System.Windows.Forms.Label
    Friend WithEvents lblE2L As System.Windows.Forms.Label
    Friend WithEvents lblE1L As System.Windows.Forms.Label
    Friend WithEvents chkChange As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpExp As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC4V As System.Windows.Forms.TextBox
    Friend WithEvents txtC3V As System.Windows.Forms.TextBox
    Friend WithEvents txtC2V As System.Windows.Forms.TextBox
    Friend WithEvents txtC1V As System.Windows.Forms.TextBox
    Friend WithEvents lblC4L As System.Windows.Forms.Label
    Friend WithEvents lblC3L As System.Windows.Forms.Label
    Friend WithEvents lblC2L As System.Windows.Forms.Label
    Friend WithEvents lblC1L As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
