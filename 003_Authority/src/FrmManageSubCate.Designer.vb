<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmManageSubCate
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpSubCateDetail = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtGrpDescription = New System.Windows.Forms.TextBox
        Me.btnCancle = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpSubCateName = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCateName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCategory = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblEngName = New System.Windows.Forms.Label
        Me.txtCateGrpNameEng = New System.Windows.Forms.TextBox
        Me.lblThaiName = New System.Windows.Forms.Label
        Me.txtCateGrpNameThai = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlBackground.SuspendLayout()
        Me.grpSubCateDetail.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpSubCateName.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.grpSubCateDetail)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.grpSubCateName)
        Me.pnlBackground.Size = New System.Drawing.Size(510, 354)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(269, 20)
        Me.lblTitle.Text = "FrmManageSubCate"
        '
        'grpSubCateDetail
        '
        Me.grpSubCateDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSubCateDetail.Controls.Add(Me.Panel1)
        Me.grpSubCateDetail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grpSubCateDetail.ForeColor = System.Drawing.Color.Black
        Me.grpSubCateDetail.Location = New System.Drawing.Point(4, 136)
        Me.grpSubCateDetail.Name = "grpSubCateDetail"
        Me.grpSubCateDetail.Size = New System.Drawing.Size(487, 174)
        Me.grpSubCateDetail.TabIndex = 17
        Me.grpSubCateDetail.TabStop = False
        Me.grpSubCateDetail.Text = "คำอธิบาย"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.txtGrpDescription)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(2, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(481, 152)
        Me.Panel1.TabIndex = 0
        '
        'txtGrpDescription
        '
        Me.txtGrpDescription.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtGrpDescription.Location = New System.Drawing.Point(3, 5)
        Me.txtGrpDescription.Multiline = True
        Me.txtGrpDescription.Name = "txtGrpDescription"
        Me.txtGrpDescription.Size = New System.Drawing.Size(476, 144)
        Me.txtGrpDescription.TabIndex = 5
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(413, 316)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 16
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(329, 316)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpSubCateName
        '
        Me.grpSubCateName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSubCateName.Controls.Add(Me.Panel4)
        Me.grpSubCateName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grpSubCateName.ForeColor = System.Drawing.Color.Black
        Me.grpSubCateName.Location = New System.Drawing.Point(7, 6)
        Me.grpSubCateName.Name = "grpSubCateName"
        Me.grpSubCateName.Size = New System.Drawing.Size(493, 124)
        Me.grpSubCateName.TabIndex = 14
        Me.grpSubCateName.TabStop = False
        Me.grpSubCateName.Text = "ชื่อหมวดหมู่ย่อย"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.lblCateName)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.lblCategory)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.lblEngName)
        Me.Panel4.Controls.Add(Me.txtCateGrpNameEng)
        Me.Panel4.Controls.Add(Me.lblThaiName)
        Me.Panel4.Controls.Add(Me.txtCateGrpNameThai)
        Me.Panel4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(2, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(487, 102)
        Me.Panel4.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(466, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "*"
        '
        'lblCateName
        '
        Me.lblCateName.AutoSize = True
        Me.lblCateName.Location = New System.Drawing.Point(105, 11)
        Me.lblCateName.Name = "lblCateName"
        Me.lblCateName.Size = New System.Drawing.Size(16, 16)
        Me.lblCateName.TabIndex = 12
        Me.lblCateName.Text = ".."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(86, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = ":"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(5, 11)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(54, 16)
        Me.lblCategory.TabIndex = 10
        Me.lblCategory.Text = "หมวดหมู่"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(86, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = ":"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(86, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = ":"
        '
        'lblEngName
        '
        Me.lblEngName.AutoSize = True
        Me.lblEngName.Location = New System.Drawing.Point(5, 69)
        Me.lblEngName.Name = "lblEngName"
        Me.lblEngName.Size = New System.Drawing.Size(77, 16)
        Me.lblEngName.TabIndex = 9
        Me.lblEngName.Text = "ภาษาอังกฤษ"
        '
        'txtCateGrpNameEng
        '
        Me.txtCateGrpNameEng.Location = New System.Drawing.Point(108, 66)
        Me.txtCateGrpNameEng.Name = "txtCateGrpNameEng"
        Me.txtCateGrpNameEng.Size = New System.Drawing.Size(358, 23)
        Me.txtCateGrpNameEng.TabIndex = 8
        '
        'lblThaiName
        '
        Me.lblThaiName.AutoSize = True
        Me.lblThaiName.Location = New System.Drawing.Point(5, 40)
        Me.lblThaiName.Name = "lblThaiName"
        Me.lblThaiName.Size = New System.Drawing.Size(66, 16)
        Me.lblThaiName.TabIndex = 7
        Me.lblThaiName.Text = "ภาษาไทย "
        '
        'txtCateGrpNameThai
        '
        Me.txtCateGrpNameThai.Location = New System.Drawing.Point(108, 37)
        Me.txtCateGrpNameThai.Name = "txtCateGrpNameThai"
        Me.txtCateGrpNameThai.Size = New System.Drawing.Size(358, 23)
        Me.txtCateGrpNameThai.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(466, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(491, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "*"
        '
        'FrmManageSubCate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 378)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "FrmManageSubCate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmManageSubCate"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grpSubCateDetail.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpSubCateName.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSubCateDetail As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtGrpDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpSubCateName As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblCateName As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEngName As System.Windows.Forms.Label
    Friend WithEvents txtCateGrpNameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblThaiName As System.Windows.Forms.Label
    Friend WithEvents txtCateGrpNameThai As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
