<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManageIndicator
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTagID = New System.Windows.Forms.Label()
        Me.txtTagID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblIndcNo = New System.Windows.Forms.Label()
        Me.cmbIndcNo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblIndicatorCode = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIndcCode = New System.Windows.Forms.TextBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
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
        Me.pnlBackground.Controls.Add(Me.lblIndicatorCode)
        Me.pnlBackground.Controls.Add(Me.Label7)
        Me.pnlBackground.Controls.Add(Me.txtIndcCode)
        Me.pnlBackground.Controls.Add(Me.cmbIndcNo)
        Me.pnlBackground.Controls.Add(Me.Label3)
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.lblIndcNo)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Controls.Add(Me.lblTagID)
        Me.pnlBackground.Controls.Add(Me.Label2)
        Me.pnlBackground.Controls.Add(Me.txtTagID)
        Me.pnlBackground.Size = New System.Drawing.Size(467, 291)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(189, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(106, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = ":"
        '
        'lblTagID
        '
        Me.lblTagID.AutoSize = True
        Me.lblTagID.Location = New System.Drawing.Point(61, 11)
        Me.lblTagID.Name = "lblTagID"
        Me.lblTagID.Size = New System.Drawing.Size(42, 16)
        Me.lblTagID.TabIndex = 16
        Me.lblTagID.Text = "TagID"
        '
        'txtTagID
        '
        Me.txtTagID.Location = New System.Drawing.Point(125, 8)
        Me.txtTagID.Name = "txtTagID"
        Me.txtTagID.Size = New System.Drawing.Size(58, 23)
        Me.txtTagID.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(189, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(106, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = ":"
        '
        'lblIndcNo
        '
        Me.lblIndcNo.AutoSize = True
        Me.lblIndcNo.Location = New System.Drawing.Point(25, 40)
        Me.lblIndcNo.Name = "lblIndcNo"
        Me.lblIndcNo.Size = New System.Drawing.Size(81, 16)
        Me.lblIndcNo.TabIndex = 20
        Me.lblIndcNo.Text = "Indicator No."
        '
        'cmbIndcNo
        '
        Me.cmbIndcNo.FormattingEnabled = True
        Me.cmbIndcNo.Items.AddRange(New Object() {"1", "2"})
        Me.cmbIndcNo.Location = New System.Drawing.Point(125, 37)
        Me.cmbIndcNo.Name = "cmbIndcNo"
        Me.cmbIndcNo.Size = New System.Drawing.Size(58, 24)
        Me.cmbIndcNo.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(189, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "*"
        '
        'lblIndicatorCode
        '
        Me.lblIndicatorCode.AutoSize = True
        Me.lblIndicatorCode.Location = New System.Drawing.Point(13, 73)
        Me.lblIndicatorCode.Name = "lblIndicatorCode"
        Me.lblIndicatorCode.Size = New System.Drawing.Size(91, 16)
        Me.lblIndicatorCode.TabIndex = 25
        Me.lblIndicatorCode.Text = "Indicator Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(106, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = ":"
        '
        'txtIndcCode
        '
        Me.txtIndcCode.Location = New System.Drawing.Point(125, 70)
        Me.txtIndcCode.Name = "txtIndcCode"
        Me.txtIndcCode.Size = New System.Drawing.Size(58, 23)
        Me.txtIndcCode.TabIndex = 24
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(372, 256)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 31
        Me.btnCancle.Text = "Cancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(288, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(16, 128)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(434, 122)
        Me.txtDescription.TabIndex = 29
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(13, 105)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(71, 16)
        Me.lblDescription.TabIndex = 28
        Me.lblDescription.Text = "Description"
        '
        'AuthFrmManageIndicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 323)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManageIndicator"
        Me.Text = "AuthFrmManageIndicator"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTagID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIndicatorCode As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIndcCode As System.Windows.Forms.TextBox
    Friend WithEvents cmbIndcNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblIndcNo As System.Windows.Forms.Label
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
End Class
