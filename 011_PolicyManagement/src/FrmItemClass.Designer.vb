<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemClass
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmItemClass))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.nudMax = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdbAllow = New System.Windows.Forms.RadioButton()
        Me.rdbNotAllow = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDD = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtLBAllow = New System.Windows.Forms.RadioButton()
        Me.rbtLBNotAllow = New System.Windows.Forms.RadioButton()
        Me.flpDD = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtDDAllow = New System.Windows.Forms.RadioButton()
        Me.rbtDDNotAllow = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtReserve = New System.Windows.Forms.RadioButton()
        Me.rbtmedia = New System.Windows.Forms.RadioButton()
        Me.rbtspcNone = New System.Windows.Forms.RadioButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.flpDD.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.btnSuccess)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'txtName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtName, 3)
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'nudMax
        '
        resources.ApplyResources(Me.nudMax, "nudMax")
        Me.nudMax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudMax.Name = "nudMax"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'rdbAllow
        '
        resources.ApplyResources(Me.rdbAllow, "rdbAllow")
        Me.rdbAllow.Checked = True
        Me.rdbAllow.Name = "rdbAllow"
        Me.rdbAllow.TabStop = True
        Me.rdbAllow.UseVisualStyleBackColor = True
        '
        'rdbNotAllow
        '
        resources.ApplyResources(Me.rdbNotAllow, "rdbNotAllow")
        Me.rdbNotAllow.Name = "rdbNotAllow"
        Me.rdbNotAllow.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nudMax, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDD, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.flpDD, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblDD
        '
        resources.ApplyResources(Me.lblDD, "lblDD")
        Me.lblDD.Name = "lblDD"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblDD, 2)
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbAllow)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbNotAllow)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.rbtLBAllow)
        Me.FlowLayoutPanel2.Controls.Add(Me.rbtLBNotAllow)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'rbtLBAllow
        '
        resources.ApplyResources(Me.rbtLBAllow, "rbtLBAllow")
        Me.rbtLBAllow.Checked = True
        Me.rbtLBAllow.Name = "rbtLBAllow"
        Me.rbtLBAllow.TabStop = True
        Me.rbtLBAllow.UseVisualStyleBackColor = True
        '
        'rbtLBNotAllow
        '
        resources.ApplyResources(Me.rbtLBNotAllow, "rbtLBNotAllow")
        Me.rbtLBNotAllow.Name = "rbtLBNotAllow"
        Me.rbtLBNotAllow.UseVisualStyleBackColor = True
        '
        'flpDD
        '
        resources.ApplyResources(Me.flpDD, "flpDD")
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpDD, 3)
        Me.flpDD.Controls.Add(Me.rbtDDAllow)
        Me.flpDD.Controls.Add(Me.rbtDDNotAllow)
        Me.flpDD.Name = "flpDD"
        '
        'rbtDDAllow
        '
        resources.ApplyResources(Me.rbtDDAllow, "rbtDDAllow")
        Me.rbtDDAllow.Checked = True
        Me.rbtDDAllow.Name = "rbtDDAllow"
        Me.rbtDDAllow.TabStop = True
        Me.rbtDDAllow.UseVisualStyleBackColor = True
        '
        'rbtDDNotAllow
        '
        resources.ApplyResources(Me.rbtDDNotAllow, "rbtDDNotAllow")
        Me.rbtDDNotAllow.Name = "rbtDDNotAllow"
        Me.rbtDDNotAllow.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'FlowLayoutPanel3
        '
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 3)
        Me.FlowLayoutPanel3.Controls.Add(Me.rbtReserve)
        Me.FlowLayoutPanel3.Controls.Add(Me.rbtmedia)
        Me.FlowLayoutPanel3.Controls.Add(Me.rbtspcNone)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'rbtReserve
        '
        resources.ApplyResources(Me.rbtReserve, "rbtReserve")
        Me.rbtReserve.Name = "rbtReserve"
        Me.rbtReserve.UseVisualStyleBackColor = True
        '
        'rbtmedia
        '
        resources.ApplyResources(Me.rbtmedia, "rbtmedia")
        Me.rbtmedia.Name = "rbtmedia"
        Me.rbtmedia.UseVisualStyleBackColor = True
        '
        'rbtspcNone
        '
        resources.ApplyResources(Me.rbtspcNone, "rbtspcNone")
        Me.rbtspcNone.Checked = True
        Me.rbtspcNone.Name = "rbtspcNone"
        Me.rbtspcNone.TabStop = True
        Me.rbtspcNone.UseVisualStyleBackColor = True
        '
        'FrmItemClass
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmItemClass"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.flpDD.ResumeLayout(False)
        Me.flpDD.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rdbNotAllow As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAllow As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbtLBNotAllow As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLBAllow As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDDAllow As System.Windows.Forms.RadioButton
    Friend WithEvents lblDD As System.Windows.Forms.Label
    Friend WithEvents rbtDDNotAllow As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpDD As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rbtspcNone As System.Windows.Forms.RadioButton
    Friend WithEvents rbtReserve As System.Windows.Forms.RadioButton
    Friend WithEvents rbtmedia As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
