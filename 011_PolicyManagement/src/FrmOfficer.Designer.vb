<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOfficer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOfficer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMemberName = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbCfPassStar = New System.Windows.Forms.Label()
        Me.lblpassword = New System.Windows.Forms.Label()
        Me.lbPassStar = New System.Windows.Forms.Label()
        Me.txtMemberName = New System.Windows.Forms.TextBox()
        Me.lblconfirmPassword = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.txtconfirmPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSearchMember = New System.Windows.Forms.Button()
        Me.btnAddmember = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cboOfficerGroup = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtlock = New System.Windows.Forms.RadioButton()
        Me.rbtNotlock = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblMemberName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUsername, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbCfPassStar, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpassword, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbPassStar, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMemberName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblconfirmPassword, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtconfirmPassword, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUsername, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPassword, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboOfficerGroup, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblMemberName
        '
        resources.ApplyResources(Me.lblMemberName, "lblMemberName")
        Me.lblMemberName.Name = "lblMemberName"
        '
        'lblUsername
        '
        resources.ApplyResources(Me.lblUsername, "lblUsername")
        Me.lblUsername.Name = "lblUsername"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'lbCfPassStar
        '
        resources.ApplyResources(Me.lbCfPassStar, "lbCfPassStar")
        Me.lbCfPassStar.ForeColor = System.Drawing.Color.Red
        Me.lbCfPassStar.Name = "lbCfPassStar"
        '
        'lblpassword
        '
        resources.ApplyResources(Me.lblpassword, "lblpassword")
        Me.lblpassword.Name = "lblpassword"
        '
        'lbPassStar
        '
        resources.ApplyResources(Me.lbPassStar, "lbPassStar")
        Me.lbPassStar.ForeColor = System.Drawing.Color.Red
        Me.lbPassStar.Name = "lbPassStar"
        '
        'txtMemberName
        '
        resources.ApplyResources(Me.txtMemberName, "txtMemberName")
        Me.txtMemberName.Name = "txtMemberName"
        Me.txtMemberName.ReadOnly = True
        '
        'lblconfirmPassword
        '
        resources.ApplyResources(Me.lblconfirmPassword, "lblconfirmPassword")
        Me.lblconfirmPassword.Name = "lblconfirmPassword"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cboStatus
        '
        resources.ApplyResources(Me.cboStatus, "cboStatus")
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Name = "cboStatus"
        '
        'txtconfirmPassword
        '
        resources.ApplyResources(Me.txtconfirmPassword, "txtconfirmPassword")
        Me.txtconfirmPassword.Name = "txtconfirmPassword"
        Me.txtconfirmPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.txtUsername.Name = "txtUsername"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSearchMember)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAddmember)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClear)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'btnSearchMember
        '
        resources.ApplyResources(Me.btnSearchMember, "btnSearchMember")
        Me.btnSearchMember.BackgroundImage = My.Resources.Resources.FormSearch
        Me.btnSearchMember.Name = "btnSearchMember"
        Me.btnSearchMember.UseVisualStyleBackColor = True
        '
        'btnAddmember
        '
        resources.ApplyResources(Me.btnAddmember, "btnAddmember")
        Me.btnAddmember.BackgroundImage = My.Resources.Resources.Member32
        Me.btnAddmember.Name = "btnAddmember"
        Me.btnAddmember.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.BackgroundImage = My.Resources.Resources.FormClear
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'cboOfficerGroup
        '
        resources.ApplyResources(Me.cboOfficerGroup, "cboOfficerGroup")
        Me.cboOfficerGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOfficerGroup.FormattingEnabled = True
        Me.cboOfficerGroup.Name = "cboOfficerGroup"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.rbtlock)
        Me.GroupBox3.Controls.Add(Me.rbtNotlock)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rbtlock
        '
        resources.ApplyResources(Me.rbtlock, "rbtlock")
        Me.rbtlock.Name = "rbtlock"
        Me.rbtlock.UseVisualStyleBackColor = True
        '
        'rbtNotlock
        '
        resources.ApplyResources(Me.rbtNotlock, "rbtNotlock")
        Me.rbtNotlock.Checked = True
        Me.rbtNotlock.Name = "rbtNotlock"
        Me.rbtNotlock.TabStop = True
        Me.rbtNotlock.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmOfficer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmOfficer"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMemberName As System.Windows.Forms.TextBox
    Friend WithEvents lblpassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblMemberName As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboOfficerGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblconfirmPassword As System.Windows.Forms.Label
    Friend WithEvents txtconfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnAddmember As System.Windows.Forms.Button
    Friend WithEvents btnSearchMember As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbtlock As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNotlock As System.Windows.Forms.RadioButton
    Friend WithEvents lbCfPassStar As System.Windows.Forms.Label
    Friend WithEvents lbPassStar As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
