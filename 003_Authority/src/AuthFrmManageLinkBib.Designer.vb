<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManageLinkBib
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbAuthType = New System.Windows.Forms.ComboBox()
        Me.cmbTagDetail = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAuthTag = New System.Windows.Forms.Label()
        Me.lblBibTag = New System.Windows.Forms.Label()
        Me.txtBibTag = New System.Windows.Forms.TextBox()
        Me.txtBibTagDetail = New System.Windows.Forms.TextBox()
        Me.btnPickBibTag = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.btnPickBibTag)
        Me.pnlBackground.Controls.Add(Me.txtBibTagDetail)
        Me.pnlBackground.Controls.Add(Me.txtBibTag)
        Me.pnlBackground.Controls.Add(Me.lblBibTag)
        Me.pnlBackground.Controls.Add(Me.cmbTagDetail)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Controls.Add(Me.lblAuthTag)
        Me.pnlBackground.Controls.Add(Me.cmbAuthType)
        Me.pnlBackground.Controls.Add(Me.Label2)
        Me.pnlBackground.Controls.Add(Me.lblType)
        Me.pnlBackground.Size = New System.Drawing.Size(452, 183)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(108, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = ":"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(15, 12)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(87, 16)
        Me.lblType.TabIndex = 14
        Me.lblType.Text = "Authority type"
        '
        'cmbAuthType
        '
        Me.cmbAuthType.FormattingEnabled = True
        Me.cmbAuthType.Location = New System.Drawing.Point(127, 9)
        Me.cmbAuthType.Name = "cmbAuthType"
        Me.cmbAuthType.Size = New System.Drawing.Size(121, 24)
        Me.cmbAuthType.TabIndex = 16
        '
        'cmbTagDetail
        '
        Me.cmbTagDetail.FormattingEnabled = True
        Me.cmbTagDetail.Location = New System.Drawing.Point(127, 39)
        Me.cmbTagDetail.Name = "cmbTagDetail"
        Me.cmbTagDetail.Size = New System.Drawing.Size(310, 24)
        Me.cmbTagDetail.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(108, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = ":"
        '
        'lblAuthTag
        '
        Me.lblAuthTag.AutoSize = True
        Me.lblAuthTag.Location = New System.Drawing.Point(15, 42)
        Me.lblAuthTag.Name = "lblAuthTag"
        Me.lblAuthTag.Size = New System.Drawing.Size(85, 16)
        Me.lblAuthTag.TabIndex = 17
        Me.lblAuthTag.Text = "Authority Tag"
        '
        'lblBibTag
        '
        Me.lblBibTag.AutoSize = True
        Me.lblBibTag.Location = New System.Drawing.Point(15, 73)
        Me.lblBibTag.Name = "lblBibTag"
        Me.lblBibTag.Size = New System.Drawing.Size(102, 16)
        Me.lblBibTag.TabIndex = 20
        Me.lblBibTag.Text = "Bibliographic tag"
        '
        'txtBibTag
        '
        Me.txtBibTag.Location = New System.Drawing.Point(127, 73)
        Me.txtBibTag.Name = "txtBibTag"
        Me.txtBibTag.Size = New System.Drawing.Size(46, 23)
        Me.txtBibTag.TabIndex = 21
        '
        'txtBibTagDetail
        '
        Me.txtBibTagDetail.Location = New System.Drawing.Point(127, 102)
        Me.txtBibTagDetail.Name = "txtBibTagDetail"
        Me.txtBibTagDetail.Size = New System.Drawing.Size(310, 23)
        Me.txtBibTagDetail.TabIndex = 22
        '
        'btnPickBibTag
        '
        Me.btnPickBibTag.Location = New System.Drawing.Point(178, 73)
        Me.btnPickBibTag.Name = "btnPickBibTag"
        Me.btnPickBibTag.Size = New System.Drawing.Size(25, 23)
        Me.btnPickBibTag.TabIndex = 23
        Me.btnPickBibTag.Text = ".."
        Me.btnPickBibTag.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.AutoSize = True
        Me.btnCancle.Location = New System.Drawing.Point(359, 143)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(78, 26)
        Me.btnCancle.TabIndex = 30
        Me.btnCancle.Text = "Cancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.Location = New System.Drawing.Point(275, 143)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabIndex = 29
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmManageLinkBib
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 215)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManageLinkBib"
        Me.Text = "ข้อมูลการเชื่อมโยงรายการหลักฐาน"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbAuthType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTagDetail As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAuthTag As System.Windows.Forms.Label
    Friend WithEvents txtBibTag As System.Windows.Forms.TextBox
    Friend WithEvents lblBibTag As System.Windows.Forms.Label
    Friend WithEvents btnPickBibTag As System.Windows.Forms.Button
    Friend WithEvents txtBibTagDetail As System.Windows.Forms.TextBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
