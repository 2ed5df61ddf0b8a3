<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> Partial Class Usc006VmRunning
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc006VmRunning))
        Me.nud01_03vm = New System.Windows.Forms.NumericUpDown()
        Me.rdb5 = New System.Windows.Forms.RadioButton()
        Me.rdb4 = New System.Windows.Forms.RadioButton()
        Me.rdb3 = New System.Windows.Forms.RadioButton()
        Me.rdb2 = New System.Windows.Forms.RadioButton()
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        CType(Me.nud01_03vm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'nud01_03vm
        '
        resources.ApplyResources(Me.nud01_03vm, "nud01_03vm")
        Me.nud01_03vm.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud01_03vm.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud01_03vm.Name = "nud01_03vm"
        Me.nud01_03vm.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdb5
        '
        resources.ApplyResources(Me.rdb5, "rdb5")
        Me.rdb5.BackColor = System.Drawing.Color.Transparent
        Me.rdb5.Name = "rdb5"
        Me.rdb5.UseVisualStyleBackColor = False
        '
        'rdb4
        '
        resources.ApplyResources(Me.rdb4, "rdb4")
        Me.rdb4.BackColor = System.Drawing.Color.Transparent
        Me.rdb4.Name = "rdb4"
        Me.rdb4.UseVisualStyleBackColor = False
        '
        'rdb3
        '
        resources.ApplyResources(Me.rdb3, "rdb3")
        Me.rdb3.BackColor = System.Drawing.Color.Transparent
        Me.rdb3.Name = "rdb3"
        Me.rdb3.UseVisualStyleBackColor = False
        '
        'rdb2
        '
        resources.ApplyResources(Me.rdb2, "rdb2")
        Me.rdb2.BackColor = System.Drawing.Color.Transparent
        Me.rdb2.Name = "rdb2"
        Me.rdb2.UseVisualStyleBackColor = False
        '
        'rdb1
        '
        resources.ApplyResources(Me.rdb1, "rdb1")
        Me.rdb1.BackColor = System.Drawing.Color.Transparent
        Me.rdb1.Checked = True
        Me.rdb1.Name = "rdb1"
        Me.rdb1.TabStop = True
        Me.rdb1.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSuccess, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'Usc006VmRunning
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.nud01_03vm)
        Me.Controls.Add(Me.rdb5)
        Me.Controls.Add(Me.rdb4)
        Me.Controls.Add(Me.rdb3)
        Me.Controls.Add(Me.rdb2)
        Me.Controls.Add(Me.rdb1)
        Me.Name = "Usc006VmRunning"
        CType(Me.nud01_03vm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nud01_03vm As NumericUpDown
    Friend WithEvents rdb5 As RadioButton
    Friend WithEvents rdb4 As RadioButton
    Friend WithEvents rdb3 As RadioButton
    Friend WithEvents rdb2 As RadioButton
    Friend WithEvents rdb1 As RadioButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSuccess As Button
End Class
