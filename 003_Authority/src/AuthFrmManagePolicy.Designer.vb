<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManagePolicy
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTagID = New System.Windows.Forms.Label
        Me.txtTagID = New System.Windows.Forms.TextBox
        Me.cbRepeat = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblRepeatable = New System.Windows.Forms.Label
        Me.cbNotRepeat = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblTagName = New System.Windows.Forms.Label
        Me.txtTagName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.btnCancle = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.txtDescription)
        Me.pnlBackground.Controls.Add(Me.lblDescription)
        Me.pnlBackground.Controls.Add(Me.Label5)
        Me.pnlBackground.Controls.Add(Me.txtTagName)
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.lblTagName)
        Me.pnlBackground.Controls.Add(Me.cbNotRepeat)
        Me.pnlBackground.Controls.Add(Me.Label3)
        Me.pnlBackground.Controls.Add(Me.lblRepeatable)
        Me.pnlBackground.Controls.Add(Me.cbRepeat)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Controls.Add(Me.Label2)
        Me.pnlBackground.Controls.Add(Me.lblTagID)
        Me.pnlBackground.Controls.Add(Me.txtTagID)
        Me.pnlBackground.Location = New System.Drawing.Point(7, 32)
        Me.pnlBackground.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlBackground.Size = New System.Drawing.Size(461, 305)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(156, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(73, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = ":"
        '
        'lblTagID
        '
        Me.lblTagID.AutoSize = True
        Me.lblTagID.Location = New System.Drawing.Point(12, 10)
        Me.lblTagID.Name = "lblTagID"
        Me.lblTagID.Size = New System.Drawing.Size(42, 16)
        Me.lblTagID.TabIndex = 12
        Me.lblTagID.Text = "TagID"
        '
        'txtTagID
        '
        Me.txtTagID.Location = New System.Drawing.Point(92, 7)
        Me.txtTagID.Name = "txtTagID"
        Me.txtTagID.Size = New System.Drawing.Size(58, 23)
        Me.txtTagID.TabIndex = 11
        '
        'cbRepeat
        '
        Me.cbRepeat.AutoSize = True
        Me.cbRepeat.Location = New System.Drawing.Point(92, 77)
        Me.cbRepeat.Name = "cbRepeat"
        Me.cbRepeat.Size = New System.Drawing.Size(67, 20)
        Me.cbRepeat.TabIndex = 15
        Me.cbRepeat.Text = "Repeat"
        Me.cbRepeat.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(73, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = ":"
        '
        'lblRepeatable
        '
        Me.lblRepeatable.AutoSize = True
        Me.lblRepeatable.Location = New System.Drawing.Point(12, 77)
        Me.lblRepeatable.Name = "lblRepeatable"
        Me.lblRepeatable.Size = New System.Drawing.Size(72, 16)
        Me.lblRepeatable.TabIndex = 16
        Me.lblRepeatable.Text = "Repeatable"
        '
        'cbNotRepeat
        '
        Me.cbNotRepeat.AutoSize = True
        Me.cbNotRepeat.Location = New System.Drawing.Point(165, 77)
        Me.cbNotRepeat.Name = "cbNotRepeat"
        Me.cbNotRepeat.Size = New System.Drawing.Size(90, 20)
        Me.cbNotRepeat.TabIndex = 18
        Me.cbNotRepeat.Text = "Not Repeat"
        Me.cbNotRepeat.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(75, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = ":"
        '
        'lblTagName
        '
        Me.lblTagName.AutoSize = True
        Me.lblTagName.Location = New System.Drawing.Point(12, 43)
        Me.lblTagName.Name = "lblTagName"
        Me.lblTagName.Size = New System.Drawing.Size(67, 16)
        Me.lblTagName.TabIndex = 19
        Me.lblTagName.Text = "Tag Name"
        '
        'txtTagName
        '
        Me.txtTagName.Location = New System.Drawing.Point(92, 40)
        Me.txtTagName.Name = "txtTagName"
        Me.txtTagName.Size = New System.Drawing.Size(352, 23)
        Me.txtTagName.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(445, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "*"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 111)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(71, 16)
        Me.lblDescription.TabIndex = 23
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(15, 130)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(434, 133)
        Me.txtDescription.TabIndex = 24
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(371, 269)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 26
        Me.btnCancle.Text = "Cancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(287, 269)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 25
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmManagePolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 344)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MinimumSize = New System.Drawing.Size(175, 123)
        Me.Name = "AuthFrmManagePolicy"
        Me.Text = "จัดการเขตข้อมูล"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTagName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTagName As System.Windows.Forms.Label
    Friend WithEvents cbNotRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRepeatable As System.Windows.Forms.Label
    Friend WithEvents cbRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTagID As System.Windows.Forms.Label
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
