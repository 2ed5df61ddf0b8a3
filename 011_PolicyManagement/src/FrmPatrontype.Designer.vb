<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPatrontype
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPatrontype))
        Me.pnlMemberType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPTTypename = New System.Windows.Forms.TextBox()
        Me.cboPTTypeGroup = New System.Windows.Forms.ComboBox()
        Me.lblPTTypeGroup = New System.Windows.Forms.Label()
        Me.lblPTPypeName = New System.Windows.Forms.Label()
        Me.lblPatrontypeEng = New System.Windows.Forms.Label()
        Me.txtPTTypenameEng = New System.Windows.Forms.TextBox()
        Me.lblPatrontypeStatus = New System.Windows.Forms.Label()
        Me.btnPTTypeClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPTTypeStatus = New System.Windows.Forms.ComboBox()
        Me.btnPTTypeSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.pnlMemberType.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlMemberType)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlMemberType
        '
        Me.pnlMemberType.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlMemberType, "pnlMemberType")
        Me.pnlMemberType.Name = "pnlMemberType"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtPTTypename, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboPTTypeGroup, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPTTypeGroup, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPTPypeName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPatrontypeEng, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPTTypenameEng, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPatrontypeStatus, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPTTypeClose, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboPTTypeStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPTTypeSave, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtPTTypename
        '
        Me.txtPTTypename.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPTTypename, 3)
        resources.ApplyResources(Me.txtPTTypename, "txtPTTypename")
        Me.txtPTTypename.Name = "txtPTTypename"
        Me.txtPTTypename.ReadOnly = True
        '
        'cboPTTypeGroup
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboPTTypeGroup, 3)
        Me.cboPTTypeGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTTypeGroup.FormattingEnabled = True
        resources.ApplyResources(Me.cboPTTypeGroup, "cboPTTypeGroup")
        Me.cboPTTypeGroup.Name = "cboPTTypeGroup"
        '
        'lblPTTypeGroup
        '
        resources.ApplyResources(Me.lblPTTypeGroup, "lblPTTypeGroup")
        Me.lblPTTypeGroup.Name = "lblPTTypeGroup"
        '
        'lblPTPypeName
        '
        resources.ApplyResources(Me.lblPTPypeName, "lblPTPypeName")
        Me.lblPTPypeName.Name = "lblPTPypeName"
        '
        'lblPatrontypeEng
        '
        resources.ApplyResources(Me.lblPatrontypeEng, "lblPatrontypeEng")
        Me.lblPatrontypeEng.Name = "lblPatrontypeEng"
        '
        'txtPTTypenameEng
        '
        Me.txtPTTypenameEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPTTypenameEng, 3)
        resources.ApplyResources(Me.txtPTTypenameEng, "txtPTTypenameEng")
        Me.txtPTTypenameEng.Name = "txtPTTypenameEng"
        '
        'lblPatrontypeStatus
        '
        resources.ApplyResources(Me.lblPatrontypeStatus, "lblPatrontypeStatus")
        Me.lblPatrontypeStatus.Name = "lblPatrontypeStatus"
        '
        'btnPTTypeClose
        '
        resources.ApplyResources(Me.btnPTTypeClose, "btnPTTypeClose")
        Me.btnPTTypeClose.Name = "btnPTTypeClose"
        Me.btnPTTypeClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'cboPTTypeStatus
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboPTTypeStatus, 3)
        Me.cboPTTypeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTTypeStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboPTTypeStatus, "cboPTTypeStatus")
        Me.cboPTTypeStatus.Name = "cboPTTypeStatus"
        '
        'btnPTTypeSave
        '
        resources.ApplyResources(Me.btnPTTypeSave, "btnPTTypeSave")
        Me.btnPTTypeSave.Name = "btnPTTypeSave"
        Me.btnPTTypeSave.UseVisualStyleBackColor = True
        '
        'FrmPatrontype
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPatrontype"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlMemberType.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMemberType As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPTTypename As System.Windows.Forms.TextBox
    Friend WithEvents cboPTTypeGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblPTTypeGroup As System.Windows.Forms.Label
    Friend WithEvents lblPTPypeName As System.Windows.Forms.Label
    Friend WithEvents lblPatrontypeEng As System.Windows.Forms.Label
    Friend WithEvents txtPTTypenameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblPatrontypeStatus As System.Windows.Forms.Label
    Friend WithEvents btnPTTypeClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPTTypeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents btnPTTypeSave As System.Windows.Forms.Button
End Class
