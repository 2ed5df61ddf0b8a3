<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class Usc0811Expdate
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.rdb3 = New System.Windows.Forms.RadioButton()
        Me.rdb4 = New System.Windows.Forms.RadioButton()
        Me.Txtyymm = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSuccess, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 83)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(283, 36)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'btnCancel
        '
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(144, 4)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCancel.Size = New System.Drawing.Size(56, 28)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSuccess
        '
        Me.btnSuccess.AutoSize = True
        Me.btnSuccess.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSuccess.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSuccess.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSuccess.Location = New System.Drawing.Point(82, 4)
        Me.btnSuccess.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.Size = New System.Drawing.Size(56, 28)
        Me.btnSuccess.TabIndex = 6
        Me.btnSuccess.Text = " ตกลง "
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'rdb1
        '
        Me.rdb1.AutoSize = True
        Me.rdb1.Checked = True
        Me.rdb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdb1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdb1.Location = New System.Drawing.Point(0, 0)
        Me.rdb1.Name = "rdb1"
        Me.rdb1.Padding = New System.Windows.Forms.Padding(2)
        Me.rdb1.Size = New System.Drawing.Size(283, 24)
        Me.rdb1.TabIndex = 24
        Me.rdb1.TabStop = True
        Me.rdb1.Text = "#### - No intent to cancel or not applicable"
        Me.rdb1.UseVisualStyleBackColor = True
        '
        'rdb3
        '
        Me.rdb3.AutoSize = True
        Me.rdb3.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdb3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdb3.Location = New System.Drawing.Point(0, 24)
        Me.rdb3.Name = "rdb3"
        Me.rdb3.Padding = New System.Windows.Forms.Padding(2)
        Me.rdb3.Size = New System.Drawing.Size(283, 24)
        Me.rdb3.TabIndex = 26
        Me.rdb3.TabStop = True
        Me.rdb3.Text = "uuuu - Intent to cancel; effective date not known"
        Me.rdb3.UseVisualStyleBackColor = True
        '
        'rdb4
        '
        Me.rdb4.AutoSize = True
        Me.rdb4.BackColor = System.Drawing.Color.Transparent
        Me.rdb4.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdb4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdb4.Location = New System.Drawing.Point(0, 48)
        Me.rdb4.Name = "rdb4"
        Me.rdb4.Padding = New System.Windows.Forms.Padding(2)
        Me.rdb4.Size = New System.Drawing.Size(283, 24)
        Me.rdb4.TabIndex = 27
        Me.rdb4.Text = "               - Date of cancellation <yymm> "
        Me.rdb4.UseVisualStyleBackColor = False
        '
        'Txtyymm
        '
        Me.Txtyymm.Enabled = False
        Me.Txtyymm.Location = New System.Drawing.Point(18, 48)
        Me.Txtyymm.Name = "Txtyymm"
        Me.Txtyymm.Size = New System.Drawing.Size(58, 23)
        Me.Txtyymm.TabIndex = 28
        '
        'Usc0811Expdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txtyymm)
        Me.Controls.Add(Me.rdb4)
        Me.Controls.Add(Me.rdb3)
        Me.Controls.Add(Me.rdb1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Usc0811Expdate"
        Me.Size = New System.Drawing.Size(283, 119)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents rdb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb4 As System.Windows.Forms.RadioButton
    Friend WithEvents Txtyymm As System.Windows.Forms.TextBox

End Class
