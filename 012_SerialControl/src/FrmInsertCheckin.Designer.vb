<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInsertCheckin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInsertCheckin))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkOrder = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CmbReason = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpExp = New System.Windows.Forms.DateTimePicker()
        Me.tlpButton = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdChangePt = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtC4V = New System.Windows.Forms.TextBox()
        Me.txtC3V = New System.Windows.Forms.TextBox()
        Me.txtC2V = New System.Windows.Forms.TextBox()
        Me.txtC1V = New System.Windows.Forms.TextBox()
        Me.lblC4L = New System.Windows.Forms.Label()
        Me.lblC3L = New System.Windows.Forms.Label()
        Me.lblC2L = New System.Windows.Forms.Label()
        Me.lblC1L = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.LabelRef = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPtCheck = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tlpButton.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ChkOrder)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.tlpButton)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ChkOrder
        '
        resources.ApplyResources(Me.ChkOrder, "ChkOrder")
        Me.ChkOrder.Checked = True
        Me.ChkOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOrder.Name = "ChkOrder"
        Me.ChkOrder.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CmbReason)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'CmbReason
        '
        resources.ApplyResources(Me.CmbReason, "CmbReason")
        Me.CmbReason.FormattingEnabled = True
        Me.CmbReason.Items.AddRange(New Object() {resources.GetString("CmbReason.Items"), resources.GetString("CmbReason.Items1")})
        Me.CmbReason.Name = "CmbReason"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtNote)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'txtNote
        '
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Name = "txtNote"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbStatus)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.dtpExp)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cmbStatus
        '
        resources.ApplyResources(Me.cmbStatus, "cmbStatus")
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Items.AddRange(New Object() {resources.GetString("cmbStatus.Items"), resources.GetString("cmbStatus.Items1"), resources.GetString("cmbStatus.Items2")})
        Me.cmbStatus.Name = "cmbStatus"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'dtpExp
        '
        resources.ApplyResources(Me.dtpExp, "dtpExp")
        Me.dtpExp.Name = "dtpExp"
        '
        'tlpButton
        '
        resources.ApplyResources(Me.tlpButton, "tlpButton")
        Me.tlpButton.Controls.Add(Me.cmdCancel, 1, 0)
        Me.tlpButton.Controls.Add(Me.cmdChangePt, 2, 0)
        Me.tlpButton.Controls.Add(Me.cmdOK, 0, 0)
        Me.tlpButton.Name = "tlpButton"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdChangePt
        '
        resources.ApplyResources(Me.cmdChangePt, "cmdChangePt")
        Me.cmdChangePt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangePt.Name = "cmdChangePt"
        Me.cmdChangePt.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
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
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtE6V
        '
        Me.txtE6V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE6V, "txtE6V")
        Me.txtE6V.Name = "txtE6V"
        '
        'txtE5V
        '
        Me.txtE5V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE5V, "txtE5V")
        Me.txtE5V.Name = "txtE5V"
        '
        'txtE4V
        '
        Me.txtE4V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE4V, "txtE4V")
        Me.txtE4V.Name = "txtE4V"
        '
        'txtE3V
        '
        Me.txtE3V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE3V, "txtE3V")
        Me.txtE3V.Name = "txtE3V"
        '
        'txtE2V
        '
        Me.txtE2V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE2V, "txtE2V")
        Me.txtE2V.Name = "txtE2V"
        '
        'txtE1V
        '
        Me.txtE1V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtE1V, "txtE1V")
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtC4V)
        Me.GroupBox2.Controls.Add(Me.txtC3V)
        Me.GroupBox2.Controls.Add(Me.txtC2V)
        Me.GroupBox2.Controls.Add(Me.txtC1V)
        Me.GroupBox2.Controls.Add(Me.lblC4L)
        Me.GroupBox2.Controls.Add(Me.lblC3L)
        Me.GroupBox2.Controls.Add(Me.lblC2L)
        Me.GroupBox2.Controls.Add(Me.lblC1L)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtC4V
        '
        Me.txtC4V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtC4V, "txtC4V")
        Me.txtC4V.Name = "txtC4V"
        '
        'txtC3V
        '
        Me.txtC3V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtC3V, "txtC3V")
        Me.txtC3V.Name = "txtC3V"
        '
        'txtC2V
        '
        Me.txtC2V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtC2V, "txtC2V")
        Me.txtC2V.Name = "txtC2V"
        '
        'txtC1V
        '
        Me.txtC1V.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtC1V, "txtC1V")
        Me.txtC1V.Name = "txtC1V"
        '
        'lblC4L
        '
        resources.ApplyResources(Me.lblC4L, "lblC4L")
        Me.lblC4L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC4L.Name = "lblC4L"
        '
        'lblC3L
        '
        resources.ApplyResources(Me.lblC3L, "lblC3L")
        Me.lblC3L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC3L.Name = "lblC3L"
        '
        'lblC2L
        '
        resources.ApplyResources(Me.lblC2L, "lblC2L")
        Me.lblC2L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC2L.Name = "lblC2L"
        '
        'lblC1L
        '
        resources.ApplyResources(Me.lblC1L, "lblC1L")
        Me.lblC1L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC1L.Name = "lblC1L"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtRef)
        Me.Panel4.Controls.Add(Me.LabelRef)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'txtRef
        '
        resources.ApplyResources(Me.txtRef, "txtRef")
        Me.txtRef.BackColor = System.Drawing.SystemColors.Control
        Me.txtRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRef.Name = "txtRef"
        Me.txtRef.ReadOnly = True
        '
        'LabelRef
        '
        resources.ApplyResources(Me.LabelRef, "LabelRef")
        Me.LabelRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRef.Name = "LabelRef"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtPtCheck)
        Me.Panel3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'txtPtCheck
        '
        resources.ApplyResources(Me.txtPtCheck, "txtPtCheck")
        Me.txtPtCheck.BackColor = System.Drawing.SystemColors.Control
        Me.txtPtCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPtCheck.Name = "txtPtCheck"
        Me.txtPtCheck.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'FrmInsertCheckin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmInsertCheckin"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tlpButton.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ChkOrder As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents tlpButton As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdChangePt As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpExp As System.Windows.Forms.DateTimePicker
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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC4V As System.Windows.Forms.TextBox
    Friend WithEvents txtC3V As System.Windows.Forms.TextBox
    Friend WithEvents txtC2V As System.Windows.Forms.TextBox
    Friend WithEvents txtC1V As System.Windows.Forms.TextBox
    Friend WithEvents lblC4L As System.Windows.Forms.Label
    Friend WithEvents lblC3L As System.Windows.Forms.Label
    Friend WithEvents lblC2L As System.Windows.Forms.Label
    Friend WithEvents lblC1L As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents LabelRef As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtPtCheck As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
