<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOACQBudgetsource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOACQBudgetsource))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBGSourceName = New System.Windows.Forms.TextBox()
        Me.lblACQPriorityName = New System.Windows.Forms.Label()
        Me.lblACQPriorityDesc = New System.Windows.Forms.Label()
        Me.txtBGSourceNameEng = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOkSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtBGSourceName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPriorityName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPriorityDesc, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBGSourceNameEng, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOkSave, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cboStatus, 1, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtBGSourceName
        '
        Me.txtBGSourceName.BackColor = System.Drawing.SystemColors.Window
        Me.txtBGSourceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtBGSourceName, 2)
        resources.ApplyResources(Me.txtBGSourceName, "txtBGSourceName")
        Me.txtBGSourceName.Name = "txtBGSourceName"
        Me.txtBGSourceName.ReadOnly = True
        '
        'lblACQPriorityName
        '
        resources.ApplyResources(Me.lblACQPriorityName, "lblACQPriorityName")
        Me.lblACQPriorityName.Name = "lblACQPriorityName"
        '
        'lblACQPriorityDesc
        '
        resources.ApplyResources(Me.lblACQPriorityDesc, "lblACQPriorityDesc")
        Me.lblACQPriorityDesc.Name = "lblACQPriorityDesc"
        '
        'txtBGSourceNameEng
        '
        Me.txtBGSourceNameEng.BackColor = System.Drawing.SystemColors.Window
        Me.txtBGSourceNameEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtBGSourceNameEng, 2)
        resources.ApplyResources(Me.txtBGSourceNameEng, "txtBGSourceNameEng")
        Me.txtBGSourceNameEng.Name = "txtBGSourceNameEng"
        Me.txtBGSourceNameEng.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOkSave
        '
        resources.ApplyResources(Me.btnOkSave, "btnOkSave")
        Me.btnOkSave.Name = "btnOkSave"
        Me.btnOkSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cboStatus
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cboStatus, 2)
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboStatus, "cboStatus")
        Me.cboStatus.Name = "cboStatus"
        '
        'FrmPOACQBudgetsource
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOACQBudgetsource"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBGSourceName As System.Windows.Forms.TextBox
    Friend WithEvents lblACQPriorityName As System.Windows.Forms.Label
    Friend WithEvents lblACQPriorityDesc As System.Windows.Forms.Label
    Friend WithEvents txtBGSourceNameEng As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOkSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
End Class
