<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddDDLocation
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbtActive = New System.Windows.Forms.RadioButton()
        Me.rbtInactive = New System.Windows.Forms.RadioButton()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.rbtInactive)
        Me.pnlBackground.Controls.Add(Me.rbtActive)
        Me.pnlBackground.Controls.Add(Me.Label2)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Controls.Add(Me.txtName)
        Me.pnlBackground.Controls.Add(Me.btnClose)
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Size = New System.Drawing.Size(403, 138)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(158, 20)
        Me.lblTitle.Text = "จุดให้บริการ"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(205, 82)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 26)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "ปิด"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(97, 82)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 26)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(98, 25)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.MaxLength = 150
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(207, 23)
        Me.txtName.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "จุดให้บริการ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "สถานะ"
        '
        'rbtActive
        '
        Me.rbtActive.AutoSize = True
        Me.rbtActive.Checked = True
        Me.rbtActive.Location = New System.Drawing.Point(98, 55)
        Me.rbtActive.Name = "rbtActive"
        Me.rbtActive.Size = New System.Drawing.Size(60, 20)
        Me.rbtActive.TabIndex = 12
        Me.rbtActive.TabStop = True
        Me.rbtActive.Text = "ใช้งาน"
        Me.rbtActive.UseVisualStyleBackColor = True
        '
        'rbtInactive
        '
        Me.rbtInactive.AutoSize = True
        Me.rbtInactive.Location = New System.Drawing.Point(164, 55)
        Me.rbtInactive.Name = "rbtInactive"
        Me.rbtInactive.Size = New System.Drawing.Size(96, 20)
        Me.rbtInactive.TabIndex = 13
        Me.rbtInactive.Text = "ปิดการใช้งาน"
        Me.rbtInactive.UseVisualStyleBackColor = True
        '
        'FrmAddDDLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(407, 162)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmAddDDLocation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "จุดให้บริการ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rbtInactive As System.Windows.Forms.RadioButton
    Friend WithEvents rbtActive As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
End Class
