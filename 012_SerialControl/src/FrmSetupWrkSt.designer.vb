<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetupWrkSt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetupWrkSt))
        Me.tabSetting = New System.Windows.Forms.TabControl()
        Me.tab1 = New System.Windows.Forms.TabPage()
        Me.cbxExclude773 = New System.Windows.Forms.CheckBox()
        Me.cbxExclude9xx = New System.Windows.Forms.CheckBox()
        Me.gbxCopy = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbxReplaceChar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdoChar = New System.Windows.Forms.RadioButton()
        Me.rdoAscii = New System.Windows.Forms.RadioButton()
        Me.nudReplaceAscii = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.tabSetting.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.gbxCopy.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudReplaceAscii, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.tabSetting)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'tabSetting
        '
        resources.ApplyResources(Me.tabSetting, "tabSetting")
        Me.tabSetting.Controls.Add(Me.tab1)
        Me.tabSetting.Name = "tabSetting"
        Me.tabSetting.SelectedIndex = 0
        '
        'tab1
        '
        resources.ApplyResources(Me.tab1, "tab1")
        Me.tab1.Controls.Add(Me.cbxExclude773)
        Me.tab1.Controls.Add(Me.cbxExclude9xx)
        Me.tab1.Controls.Add(Me.gbxCopy)
        Me.tab1.Name = "tab1"
        Me.tab1.UseVisualStyleBackColor = True
        '
        'cbxExclude773
        '
        resources.ApplyResources(Me.cbxExclude773, "cbxExclude773")
        Me.cbxExclude773.Name = "cbxExclude773"
        Me.cbxExclude773.UseVisualStyleBackColor = True
        '
        'cbxExclude9xx
        '
        resources.ApplyResources(Me.cbxExclude9xx, "cbxExclude9xx")
        Me.cbxExclude9xx.Name = "cbxExclude9xx"
        Me.cbxExclude9xx.UseVisualStyleBackColor = True
        '
        'gbxCopy
        '
        resources.ApplyResources(Me.gbxCopy, "gbxCopy")
        Me.gbxCopy.Controls.Add(Me.TableLayoutPanel1)
        Me.gbxCopy.Name = "gbxCopy"
        Me.gbxCopy.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.tbxReplaceChar, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChar, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoAscii, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nudReplaceAscii, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'tbxReplaceChar
        '
        resources.ApplyResources(Me.tbxReplaceChar, "tbxReplaceChar")
        Me.tbxReplaceChar.ForeColor = System.Drawing.Color.Black
        Me.tbxReplaceChar.Name = "tbxReplaceChar"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'rdoChar
        '
        resources.ApplyResources(Me.rdoChar, "rdoChar")
        Me.rdoChar.Checked = True
        Me.rdoChar.ForeColor = System.Drawing.Color.Black
        Me.rdoChar.Name = "rdoChar"
        Me.rdoChar.TabStop = True
        Me.rdoChar.UseVisualStyleBackColor = True
        '
        'rdoAscii
        '
        resources.ApplyResources(Me.rdoAscii, "rdoAscii")
        Me.rdoAscii.ForeColor = System.Drawing.Color.Black
        Me.rdoAscii.Name = "rdoAscii"
        Me.rdoAscii.UseVisualStyleBackColor = True
        '
        'nudReplaceAscii
        '
        resources.ApplyResources(Me.nudReplaceAscii, "nudReplaceAscii")
        Me.nudReplaceAscii.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudReplaceAscii.Minimum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.nudReplaceAscii.Name = "nudReplaceAscii"
        Me.nudReplaceAscii.Value = New Decimal(New Integer() {29, 0, 0, 0})
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Name = "Panel1"
        '
        'FrmSetupWrkSt
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetupWrkSt"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.pnlBackground.ResumeLayout(False)
        Me.tabSetting.ResumeLayout(False)
        Me.tab1.ResumeLayout(False)
        Me.tab1.PerformLayout()
        Me.gbxCopy.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nudReplaceAscii, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabSetting As System.Windows.Forms.TabControl
    Friend WithEvents tab1 As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbxCopy As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAscii As System.Windows.Forms.RadioButton
    Friend WithEvents rdoChar As System.Windows.Forms.RadioButton
    Friend WithEvents tbxReplaceChar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxExclude9xx As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents nudReplaceAscii As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbxExclude773 As System.Windows.Forms.CheckBox
End Class
