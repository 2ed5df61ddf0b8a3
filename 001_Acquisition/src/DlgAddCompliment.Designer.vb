<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgAddCompliment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgAddCompliment))
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.pnAll = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnUserBudget = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtApprover = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBookType = New System.Windows.Forms.Label()
        Me.cmbMatType = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.pnAll.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnUserBudget.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.pnType.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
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
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'pnAll
        '
        resources.ApplyResources(Me.pnAll, "pnAll")
        Me.pnAll.Controls.Add(Me.TableLayoutPanel3)
        Me.pnAll.Controls.Add(Me.pnUserBudget)
        Me.pnAll.Controls.Add(Me.pnlDetail)
        Me.pnAll.Controls.Add(Me.pnType)
        Me.pnAll.Name = "pnAll"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'pnUserBudget
        '
        resources.ApplyResources(Me.pnUserBudget, "pnUserBudget")
        Me.pnUserBudget.Controls.Add(Me.GroupBox4)
        Me.pnUserBudget.Name = "pnUserBudget"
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
        Me.TableLayoutPanel6.Controls.Add(Me.btnSelectUser, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbLocation, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'txtApprover
        '
        resources.ApplyResources(Me.txtApprover, "txtApprover")
        Me.txtApprover.BackColor = System.Drawing.SystemColors.Control
        Me.txtApprover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtApprover, 2)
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
        Me.btnSelectUser.Image = Global.Acquisition.My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSelectUser, "btnSelectUser")
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.TableLayoutPanel6.SetColumnSpan(Me.cmbLocation, 2)
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Name = "pnlDetail"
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
        resources.ApplyResources(Me.cmbMatType, "cmbMatType")
        Me.cmbMatType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatType.FormattingEnabled = True
        Me.cmbMatType.Name = "cmbMatType"
        '
        'DlgAddCompliment
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "DlgAddCompliment"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.grbResource.PerformLayout()
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnUserBudget.ResumeLayout(False)
        Me.pnUserBudget.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.pnType.ResumeLayout(False)
        Me.pnType.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents pnUserBudget As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtApprover As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectUser As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBookType As System.Windows.Forms.Label
    Friend WithEvents cmbMatType As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbLocation As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtEmail As TextBox
End Class
