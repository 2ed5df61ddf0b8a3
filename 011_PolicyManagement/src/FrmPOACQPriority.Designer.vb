<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOACQPriority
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOACQPriority))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtACQPriorityName = New System.Windows.Forms.TextBox()
        Me.lblACQPriorityName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnACQPriority = New System.Windows.Forms.Button()
        Me.btnACQPriorityClose = New System.Windows.Forms.Button()
        Me.txtACQPriorityDesc = New System.Windows.Forms.TextBox()
        Me.txtACQPriorityNameEng = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblACQPriorityDesc = New System.Windows.Forms.Label()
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
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.Controls.Add(Me.txtACQPriorityName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPriorityName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnACQPriority, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnACQPriorityClose, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtACQPriorityDesc, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtACQPriorityNameEng, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblACQPriorityDesc, 0, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtACQPriorityName
        '
        Me.txtACQPriorityName.BackColor = System.Drawing.SystemColors.Window
        Me.txtACQPriorityName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtACQPriorityName, 2)
        resources.ApplyResources(Me.txtACQPriorityName, "txtACQPriorityName")
        Me.txtACQPriorityName.Name = "txtACQPriorityName"
        Me.txtACQPriorityName.ReadOnly = True
        '
        'lblACQPriorityName
        '
        resources.ApplyResources(Me.lblACQPriorityName, "lblACQPriorityName")
        Me.lblACQPriorityName.Name = "lblACQPriorityName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'btnACQPriority
        '
        resources.ApplyResources(Me.btnACQPriority, "btnACQPriority")
        Me.btnACQPriority.Name = "btnACQPriority"
        Me.btnACQPriority.UseVisualStyleBackColor = True
        '
        'btnACQPriorityClose
        '
        resources.ApplyResources(Me.btnACQPriorityClose, "btnACQPriorityClose")
        Me.btnACQPriorityClose.Name = "btnACQPriorityClose"
        Me.btnACQPriorityClose.UseVisualStyleBackColor = True
        '
        'txtACQPriorityDesc
        '
        Me.txtACQPriorityDesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtACQPriorityDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtACQPriorityDesc, 2)
        resources.ApplyResources(Me.txtACQPriorityDesc, "txtACQPriorityDesc")
        Me.txtACQPriorityDesc.Name = "txtACQPriorityDesc"
        Me.txtACQPriorityDesc.ReadOnly = True
        '
        'txtACQPriorityNameEng
        '
        Me.txtACQPriorityNameEng.BackColor = System.Drawing.SystemColors.Window
        Me.txtACQPriorityNameEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtACQPriorityNameEng, 2)
        resources.ApplyResources(Me.txtACQPriorityNameEng, "txtACQPriorityNameEng")
        Me.txtACQPriorityNameEng.Name = "txtACQPriorityNameEng"
        Me.txtACQPriorityNameEng.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblACQPriorityDesc
        '
        resources.ApplyResources(Me.lblACQPriorityDesc, "lblACQPriorityDesc")
        Me.lblACQPriorityDesc.Name = "lblACQPriorityDesc"
        '
        'FrmPOACQPriority
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOACQPriority"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtACQPriorityName As System.Windows.Forms.TextBox
    Friend WithEvents lblACQPriorityName As System.Windows.Forms.Label
    Friend WithEvents lblACQPriorityDesc As System.Windows.Forms.Label
    Friend WithEvents txtACQPriorityDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnACQPriority As System.Windows.Forms.Button
    Friend WithEvents btnACQPriorityClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtACQPriorityNameEng As System.Windows.Forms.TextBox
End Class
