Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmAddTag
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmbInd2 = New System.Windows.Forms.ComboBox()
        Me.CmbInd1 = New System.Windows.Forms.ComboBox()
        Me.TxtData = New System.Windows.Forms.TextBox()
        Me.TxtTag = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.CmbInd2)
        Me.pnlBackground.Controls.Add(Me.CmbInd1)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.TxtData)
        Me.pnlBackground.Controls.Add(Me.TxtTag)
        Me.pnlBackground.Size = New System.Drawing.Size(884, 92)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(643, 20)
        Me.lblTitle.Text = "AuthFrmAddTag"
        '
        'CmbInd2
        '
        Me.CmbInd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmbInd2.FormattingEnabled = True
        Me.CmbInd2.Location = New System.Drawing.Point(137, 9)
        Me.CmbInd2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbInd2.Name = "CmbInd2"
        Me.CmbInd2.Size = New System.Drawing.Size(40, 26)
        Me.CmbInd2.TabIndex = 14
        '
        'CmbInd1
        '
        Me.CmbInd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmbInd1.FormattingEnabled = True
        Me.CmbInd1.Location = New System.Drawing.Point(91, 9)
        Me.CmbInd1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbInd1.Name = "CmbInd1"
        Me.CmbInd1.Size = New System.Drawing.Size(40, 26)
        Me.CmbInd1.TabIndex = 13
        '
        'TxtData
        '
        Me.TxtData.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtData.Location = New System.Drawing.Point(193, 9)
        Me.TxtData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtData.Name = "TxtData"
        Me.TxtData.Size = New System.Drawing.Size(679, 24)
        Me.TxtData.TabIndex = 15
        '
        'TxtTag
        '
        Me.TxtTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtTag.Location = New System.Drawing.Point(7, 9)
        Me.TxtTag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtTag.MaxLength = 3
        Me.TxtTag.Name = "TxtTag"
        Me.TxtTag.Size = New System.Drawing.Size(67, 24)
        Me.TxtTag.TabIndex = 12
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(791, 49)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 34)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnOK.Location = New System.Drawing.Point(688, 49)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 34)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'AuthFrmAddTag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 116)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "AuthFrmAddTag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmAddTag"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmbInd2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbInd1 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtData As System.Windows.Forms.TextBox
    Friend WithEvents TxtTag As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
