<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> Partial Class Usc008Date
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc008Date))
        Me.rdb2 = New System.Windows.Forms.RadioButton()
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.rdb3 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.rdb4 = New System.Windows.Forms.RadioButton()
        Me.nudDate = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdb2
        '
        resources.ApplyResources(Me.rdb2, "rdb2")
        Me.rdb2.Name = "rdb2"
        Me.rdb2.TabStop = True
        Me.rdb2.UseVisualStyleBackColor = True
        '
        'rdb1
        '
        resources.ApplyResources(Me.rdb1, "rdb1")
        Me.rdb1.Checked = True
        Me.rdb1.Name = "rdb1"
        Me.rdb1.TabStop = True
        Me.rdb1.UseVisualStyleBackColor = True
        '
        'rdb3
        '
        resources.ApplyResources(Me.rdb3, "rdb3")
        Me.rdb3.Name = "rdb3"
        Me.rdb3.TabStop = True
        Me.rdb3.UseVisualStyleBackColor = True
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
        'rdb4
        '
        resources.ApplyResources(Me.rdb4, "rdb4")
        Me.rdb4.BackColor = System.Drawing.Color.Transparent
        Me.rdb4.Name = "rdb4"
        Me.rdb4.UseVisualStyleBackColor = False
        '
        'nudDate
        '
        resources.ApplyResources(Me.nudDate, "nudDate")
        Me.nudDate.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudDate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDate.Name = "nudDate"
        Me.nudDate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Usc008Date
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.nudDate)
        Me.Controls.Add(Me.rdb4)
        Me.Controls.Add(Me.rdb3)
        Me.Controls.Add(Me.rdb2)
        Me.Controls.Add(Me.rdb1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "Usc008Date"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nudDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb3 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents rdb4 As System.Windows.Forms.RadioButton
    Friend WithEvents nudDate As System.Windows.Forms.NumericUpDown

End Class
