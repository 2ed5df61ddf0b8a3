<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRvfSetCharExp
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtOtherChr = New System.Windows.Forms.TextBox()
        Me.rbtTab = New System.Windows.Forms.RadioButton()
        Me.rbtOther = New System.Windows.Forms.RadioButton()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.rbtOther)
        Me.pnlBackground.Controls.Add(Me.rbtTab)
        Me.pnlBackground.Controls.Add(Me.txtOtherChr)
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Size = New System.Drawing.Size(232, 116)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(81, 80)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "ตกลง"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtOtherChr
        '
        Me.txtOtherChr.Location = New System.Drawing.Point(94, 41)
        Me.txtOtherChr.Name = "txtOtherChr"
        Me.txtOtherChr.Size = New System.Drawing.Size(39, 23)
        Me.txtOtherChr.TabIndex = 4
        '
        'rbtTab
        '
        Me.rbtTab.AutoSize = True
        Me.rbtTab.Checked = True
        Me.rbtTab.Location = New System.Drawing.Point(37, 21)
        Me.rbtTab.Name = "rbtTab"
        Me.rbtTab.Size = New System.Drawing.Size(51, 20)
        Me.rbtTab.TabIndex = 5
        Me.rbtTab.TabStop = True
        Me.rbtTab.Text = "แท็บ"
        Me.rbtTab.UseVisualStyleBackColor = True
        '
        'rbtOther
        '
        Me.rbtOther.AutoSize = True
        Me.rbtOther.Location = New System.Drawing.Point(37, 42)
        Me.rbtOther.Name = "rbtOther"
        Me.rbtOther.Size = New System.Drawing.Size(53, 20)
        Me.rbtOther.TabIndex = 6
        Me.rbtOther.Text = "อื่นๆ:"
        Me.rbtOther.UseVisualStyleBackColor = True
        '
        'FrmRVFSetCharExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it, and its
        ' button too low for its Thai text, which Mono then leaves undrawn.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(246, 150)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmRVFSetCharExp"
        Me.Text = "ตั้งค่าตัวคั่น"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtOtherChr As System.Windows.Forms.TextBox
    Friend WithEvents rbtOther As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTab As System.Windows.Forms.RadioButton
End Class
