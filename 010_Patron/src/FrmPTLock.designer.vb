<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTLock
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPTLock))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtUserCode = New System.Windows.Forms.TextBox()
        Me.lblUsercode = New System.Windows.Forms.Label()
        Me.lbluserType = New System.Windows.Forms.Label()
        Me.lblexpired = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtuserType = New System.Windows.Forms.TextBox()
        Me.chkLock = New System.Windows.Forms.RadioButton()
        Me.chkNotLock = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WMTReason = New BelsaVik.WaterMarkTextBox()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.ToolTip1.SetToolTip(Me.btnSave, resources.GetString("btnSave.ToolTip"))
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUser, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUserCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUsercode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbluserType, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexpired, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUser, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtuserType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkLock, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkNotLock, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.WMTReason, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkSearchPatron, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        Me.ToolTip1.SetToolTip(Me.lblUser, resources.GetString("lblUser.ToolTip"))
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.FormClear20
        Me.btnClear.Name = "btnClear"
        Me.ToolTip1.SetToolTip(Me.btnClear, resources.GetString("btnClear.ToolTip"))
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtUserCode
        '
        resources.ApplyResources(Me.txtUserCode, "txtUserCode")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUserCode, 2)
        Me.txtUserCode.Name = "txtUserCode"
        Me.ToolTip1.SetToolTip(Me.txtUserCode, resources.GetString("txtUserCode.ToolTip"))
        '
        'lblUsercode
        '
        resources.ApplyResources(Me.lblUsercode, "lblUsercode")
        Me.lblUsercode.Name = "lblUsercode"
        Me.ToolTip1.SetToolTip(Me.lblUsercode, resources.GetString("lblUsercode.ToolTip"))
        '
        'lbluserType
        '
        resources.ApplyResources(Me.lbluserType, "lbluserType")
        Me.lbluserType.Name = "lbluserType"
        Me.ToolTip1.SetToolTip(Me.lbluserType, resources.GetString("lbluserType.ToolTip"))
        '
        'lblexpired
        '
        resources.ApplyResources(Me.lblexpired, "lblexpired")
        Me.lblexpired.Name = "lblexpired"
        Me.ToolTip1.SetToolTip(Me.lblexpired, resources.GetString("lblexpired.ToolTip"))
        '
        'txtUser
        '
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUser, 3)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtUser, resources.GetString("txtUser.ToolTip"))
        '
        'txtuserType
        '
        resources.ApplyResources(Me.txtuserType, "txtuserType")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtuserType, 3)
        Me.txtuserType.Name = "txtuserType"
        Me.txtuserType.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtuserType, resources.GetString("txtuserType.ToolTip"))
        '
        'chkLock
        '
        resources.ApplyResources(Me.chkLock, "chkLock")
        Me.chkLock.Name = "chkLock"
        Me.ToolTip1.SetToolTip(Me.chkLock, resources.GetString("chkLock.ToolTip"))
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'chkNotLock
        '
        resources.ApplyResources(Me.chkNotLock, "chkNotLock")
        Me.chkNotLock.Checked = True
        Me.chkNotLock.Name = "chkNotLock"
        Me.chkNotLock.TabStop = True
        Me.ToolTip1.SetToolTip(Me.chkNotLock, resources.GetString("chkNotLock.ToolTip"))
        Me.chkNotLock.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'WMTReason
        '
        resources.ApplyResources(Me.WMTReason, "WMTReason")
        Me.TableLayoutPanel1.SetColumnSpan(Me.WMTReason, 5)
        Me.WMTReason.Name = "WMTReason"
        Me.TableLayoutPanel1.SetRowSpan(Me.WMTReason, 2)
        Me.ToolTip1.SetToolTip(Me.WMTReason, resources.GetString("WMTReason.ToolTip"))
        Me.WMTReason.WaterMarkColor = System.Drawing.Color.Gray
        Me.WMTReason.WaterMarkText = ""
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchPatron, resources.GetString("lnkSearchPatron.ToolTip"))
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Image = My.Resources.Resources.FormSearch20
        Me.btnSearch.Name = "btnSearch"
        Me.ToolTip1.SetToolTip(Me.btnSearch, resources.GetString("btnSearch.ToolTip"))
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'FrmPTLock
        '
        resources.ApplyResources(Me, "$this")
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPTLock"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtUserCode As System.Windows.Forms.TextBox
    Friend WithEvents lblUsercode As System.Windows.Forms.Label
    Friend WithEvents lbluserType As System.Windows.Forms.Label
    Friend WithEvents lblexpired As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtuserType As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents WMTReason As BelsaVik.WaterMarkTextBox
    Friend WithEvents chkLock As System.Windows.Forms.RadioButton
    Friend WithEvents chkNotLock As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkSearchPatron As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
