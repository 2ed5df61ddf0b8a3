<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddBudget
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddBudget))
        Me.pnlMainBudget = New System.Windows.Forms.Panel()
        Me.grbMain = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtMainBudget = New System.Windows.Forms.TextBox()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.lblmain = New System.Windows.Forms.Label()
        Me.txtMainBalance = New System.Windows.Forms.TextBox()
        Me.lblMainBalance = New System.Windows.Forms.Label()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblMainBudget = New System.Windows.Forms.Label()
        Me.txtMainYear = New System.Windows.Forms.TextBox()
        Me.ckbSpecial = New System.Windows.Forms.CheckBox()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.lblMainYear = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.grbSubbudget = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txtNameTH = New System.Windows.Forms.TextBox()
        Me.txtNameENG = New System.Windows.Forms.TextBox()
        Me.lblNameTh = New System.Windows.Forms.Label()
        Me.lblNameEng = New System.Windows.Forms.Label()
        Me.lblUse = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblApprover = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.ckbLend = New System.Windows.Forms.CheckBox()
        Me.ckbTransfer = New System.Windows.Forms.CheckBox()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.txtPatron = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSearchPatron = New System.Windows.Forms.Button()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlMainBudget.SuspendLayout()
        Me.grbMain.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbSubbudget.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.grbSubbudget)
        Me.pnlBackground.Controls.Add(Me.pnlMainBudget)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlMainBudget
        '
        resources.ApplyResources(Me.pnlMainBudget, "pnlMainBudget")
        Me.pnlMainBudget.Controls.Add(Me.grbMain)
        Me.pnlMainBudget.Name = "pnlMainBudget"
        '
        'grbMain
        '
        resources.ApplyResources(Me.grbMain, "grbMain")
        Me.grbMain.Controls.Add(Me.TableLayoutPanel2)
        Me.grbMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbMain.Name = "grbMain"
        Me.grbMain.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblLevel, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblmain, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMainBalance, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMainBalance, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEndDate, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMainBudget, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMainBudget, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMainYear, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ckbSpecial, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpStart, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMainYear, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpEnd, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblStartDate, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtMainBudget
        '
        resources.ApplyResources(Me.txtMainBudget, "txtMainBudget")
        Me.txtMainBudget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtMainBudget, 2)
        Me.txtMainBudget.Name = "txtMainBudget"
        Me.txtMainBudget.ReadOnly = True
        '
        'lblLevel
        '
        resources.ApplyResources(Me.lblLevel, "lblLevel")
        Me.lblLevel.Name = "lblLevel"
        '
        'lblmain
        '
        resources.ApplyResources(Me.lblmain, "lblmain")
        Me.lblmain.Name = "lblmain"
        '
        'txtMainBalance
        '
        Me.txtMainBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMainBalance, "txtMainBalance")
        Me.txtMainBalance.Name = "txtMainBalance"
        Me.txtMainBalance.ReadOnly = True
        '
        'lblMainBalance
        '
        resources.ApplyResources(Me.lblMainBalance, "lblMainBalance")
        Me.lblMainBalance.Name = "lblMainBalance"
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'lblMainBudget
        '
        resources.ApplyResources(Me.lblMainBudget, "lblMainBudget")
        Me.lblMainBudget.Name = "lblMainBudget"
        '
        'txtMainYear
        '
        Me.txtMainYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMainYear, "txtMainYear")
        Me.txtMainYear.Name = "txtMainYear"
        Me.txtMainYear.ReadOnly = True
        '
        'ckbSpecial
        '
        resources.ApplyResources(Me.ckbSpecial, "ckbSpecial")
        Me.ckbSpecial.Name = "ckbSpecial"
        Me.ckbSpecial.UseVisualStyleBackColor = True
        '
        'dtpStart
        '
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.Name = "dtpStart"
        '
        'lblMainYear
        '
        resources.ApplyResources(Me.lblMainYear, "lblMainYear")
        Me.lblMainYear.Name = "lblMainYear"
        '
        'dtpEnd
        '
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'grbSubbudget
        '
        resources.ApplyResources(Me.grbSubbudget, "grbSubbudget")
        Me.grbSubbudget.Controls.Add(Me.TableLayoutPanel3)
        Me.grbSubbudget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbSubbudget.Name = "grbSubbudget"
        Me.grbSubbudget.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblCode, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCode, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameTH, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNameENG, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameTh, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblNameEng, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblUse, 0, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.lblApprover, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBalance, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbLend, 1, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.ckbTransfer, 3, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.txtApprover, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPatron, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Button1, 4, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSearchPatron, 4, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.txtBalance, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 6, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 6, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblAmount, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.txtAmount, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStatus, 1, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbLocation, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 6, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 6, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 6, 0)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'txtCode
        '
        resources.ApplyResources(Me.txtCode, "txtCode")
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtCode, 5)
        Me.txtCode.Name = "txtCode"
        '
        'txtNameTH
        '
        resources.ApplyResources(Me.txtNameTH, "txtNameTH")
        Me.txtNameTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameTH, 5)
        Me.txtNameTH.Name = "txtNameTH"
        '
        'txtNameENG
        '
        resources.ApplyResources(Me.txtNameENG, "txtNameENG")
        Me.txtNameENG.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNameENG, 5)
        Me.txtNameENG.Name = "txtNameENG"
        '
        'lblNameTh
        '
        resources.ApplyResources(Me.lblNameTh, "lblNameTh")
        Me.lblNameTh.Name = "lblNameTh"
        '
        'lblNameEng
        '
        resources.ApplyResources(Me.lblNameEng, "lblNameEng")
        Me.lblNameEng.Name = "lblNameEng"
        '
        'lblUse
        '
        resources.ApplyResources(Me.lblUse, "lblUse")
        Me.lblUse.Name = "lblUse"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblApprover
        '
        resources.ApplyResources(Me.lblApprover, "lblApprover")
        Me.lblApprover.Name = "lblApprover"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'ckbLend
        '
        resources.ApplyResources(Me.ckbLend, "ckbLend")
        Me.ckbLend.Checked = True
        Me.ckbLend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbLend.Name = "ckbLend"
        Me.ckbLend.UseVisualStyleBackColor = True
        '
        'ckbTransfer
        '
        resources.ApplyResources(Me.ckbTransfer, "ckbTransfer")
        Me.ckbTransfer.Checked = True
        Me.ckbTransfer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbTransfer.Name = "ckbTransfer"
        Me.ckbTransfer.UseVisualStyleBackColor = True
        '
        'txtApprover
        '
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtApprover, 3)
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'txtPatron
        '
        Me.txtPatron.BackColor = System.Drawing.SystemColors.Control
        Me.txtPatron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtPatron, 3)
        resources.ApplyResources(Me.txtPatron, "txtPatron")
        Me.txtPatron.Name = "txtPatron"
        Me.txtPatron.ReadOnly = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Button1, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSearchPatron
        '
        resources.ApplyResources(Me.btnSearchPatron, "btnSearchPatron")
        Me.TableLayoutPanel3.SetColumnSpan(Me.btnSearchPatron, 2)
        Me.btnSearchPatron.Name = "btnSearchPatron"
        Me.btnSearchPatron.UseVisualStyleBackColor = True
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblStatus, 2)
        Me.lblStatus.ForeColor = System.Drawing.Color.Green
        Me.lblStatus.Name = "lblStatus"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmbLocation, 5)
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'FrmAddBudget
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmAddBudget"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.pnlMainBudget.ResumeLayout(False)
        Me.pnlMainBudget.PerformLayout()
        Me.grbMain.ResumeLayout(False)
        Me.grbMain.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbSubbudget.ResumeLayout(False)
        Me.grbSubbudget.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMainBudget As System.Windows.Forms.Panel
    Friend WithEvents grbMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblMainYear As System.Windows.Forms.Label
    Friend WithEvents txtMainYear As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblMainBalance As System.Windows.Forms.Label
    Friend WithEvents lblMainBudget As System.Windows.Forms.Label
    Friend WithEvents txtMainBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtMainBudget As System.Windows.Forms.TextBox
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents grbSubbudget As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblApprover As System.Windows.Forms.Label
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtNameTH As System.Windows.Forms.TextBox
    Friend WithEvents txtNameENG As System.Windows.Forms.TextBox
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents lblNameEng As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckbLend As System.Windows.Forms.CheckBox
    Friend WithEvents ckbTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmain As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPatron As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSearchPatron As System.Windows.Forms.Button
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents ckbSpecial As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
