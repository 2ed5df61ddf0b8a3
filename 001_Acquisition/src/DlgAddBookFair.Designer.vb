<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAddBookFair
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgAddBookFair))
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBBalance = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.txtBCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBBalanceTemp = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnUserBudget = New System.Windows.Forms.Panel()
        Me.pnType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookType = New System.Windows.Forms.Label()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.pnAll.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.pnType.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbResource
        '
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Controls.Add(Me.pnAll)
        Me.grbResource.Controls.Add(Me.TableLayoutPanel3)
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'pnAll
        '
        resources.ApplyResources(Me.pnAll, "pnAll")
        Me.pnAll.Controls.Add(Me.GroupBox3)
        Me.pnAll.Controls.Add(Me.GroupBox4)
        Me.pnAll.Controls.Add(Me.pnlDetail)
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnType)
        Me.pnAll.Name = "pnAll"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label49, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalance, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBName, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBCode, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 3, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBBalanceTemp, 4, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Button1, 10, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 10, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtBBalance
        '
        Me.txtBBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBBalance, "txtBBalance")
        Me.txtBBalance.Name = "txtBBalance"
        Me.txtBBalance.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtBName
        '
        Me.txtBName.BackColor = System.Drawing.SystemColors.Control
        Me.txtBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBName, 9)
        resources.ApplyResources(Me.txtBName, "txtBName")
        Me.txtBName.Name = "txtBName"
        Me.txtBName.ReadOnly = True
        '
        'txtBCode
        '
        Me.txtBCode.BackColor = System.Drawing.SystemColors.Control
        Me.txtBCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBCode, 9)
        resources.ApplyResources(Me.txtBCode, "txtBCode")
        Me.txtBCode.Name = "txtBCode"
        Me.txtBCode.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtBBalanceTemp
        '
        Me.txtBBalanceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtBBalanceTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ' One column: under Mono a box spanning auto-sized columns gives them no width.
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtBBalanceTemp, 1)
        resources.ApplyResources(Me.txtBBalanceTemp, "txtBBalanceTemp")
        Me.txtBBalanceTemp.Name = "txtBBalanceTemp"
        Me.txtBBalanceTemp.ReadOnly = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.txtApprover, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectUser, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbLocation, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'txtApprover
        '
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.Name = "txtApprover"
        Me.txtApprover.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'btnSelectUser
        '
        resources.ApplyResources(Me.btnSelectUser, "btnSelectUser")
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.Name = "cmbLocation"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Name = "pnlDetail"
        '
        'pnUserBudget
        '
        resources.ApplyResources(Me.pnUserBudget, "pnUserBudget")
        Me.pnUserBudget.Name = "pnUserBudget"
        '
        'pnType
        '
        resources.ApplyResources(Me.pnType, "pnType")
        Me.pnType.Controls.Add(Me.TableLayoutPanel11)
        Me.pnType.Name = "pnType"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.lblBookType, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbMatType, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'lblBookType
        '
        resources.ApplyResources(Me.lblBookType, "lblBookType")
        Me.lblBookType.Name = "lblBookType"
        '
        'cmbMatType
        '
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Name = "cmbMatType"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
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
        'DlgAddBookFair
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "DlgAddBookFair"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.pnType.ResumeLayout(False)
        Me.pnType.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents pnUserBudget As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSelectUser As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBBalanceTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents txtBCode As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
End Class
