<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmManageCate
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmManageCate))
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtCateNameThai = New System.Windows.Forms.TextBox()
        Me.grpCateName = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblGroupNameEng = New System.Windows.Forms.Label()
        Me.txtCateNameEng = New System.Windows.Forms.TextBox()
        Me.lblGrpNameThai = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.grpCateDetail = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.grpPicture = New System.Windows.Forms.GroupBox()
        Me.PBCatePic = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.grpCateName.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grpCateDetail.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpPicture.SuspendLayout()
        CType(Me.PBCatePic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.btnOpenFile)
        Me.pnlBackground.Controls.Add(Me.Button1)
        Me.pnlBackground.Controls.Add(Me.grpPicture)
        Me.pnlBackground.Controls.Add(Me.grpCateDetail)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.grpCateName)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'txtDescription
        '
        resources.ApplyResources(Me.txtDescription, "txtDescription")
        Me.txtDescription.Name = "txtDescription"
        '
        'txtCateNameThai
        '
        resources.ApplyResources(Me.txtCateNameThai, "txtCateNameThai")
        Me.txtCateNameThai.Name = "txtCateNameThai"
        '
        'grpCateName
        '
        Me.grpCateName.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.grpCateName, "grpCateName")
        Me.grpCateName.ForeColor = System.Drawing.Color.Black
        Me.grpCateName.Name = "grpCateName"
        Me.grpCateName.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.lblGroupNameEng)
        Me.Panel4.Controls.Add(Me.txtCateNameEng)
        Me.Panel4.Controls.Add(Me.lblGrpNameThai)
        Me.Panel4.Controls.Add(Me.txtCateNameThai)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Name = "Panel4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'lblGroupNameEng
        '
        resources.ApplyResources(Me.lblGroupNameEng, "lblGroupNameEng")
        Me.lblGroupNameEng.Name = "lblGroupNameEng"
        '
        'txtCateNameEng
        '
        resources.ApplyResources(Me.txtCateNameEng, "txtCateNameEng")
        Me.txtCateNameEng.Name = "txtCateNameEng"
        '
        'lblGrpNameThai
        '
        resources.ApplyResources(Me.lblGrpNameThai, "lblGrpNameThai")
        Me.lblGrpNameThai.Name = "lblGrpNameThai"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        resources.ApplyResources(Me.btnCancle, "btnCancle")
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'grpCateDetail
        '
        resources.ApplyResources(Me.grpCateDetail, "grpCateDetail")
        Me.grpCateDetail.Controls.Add(Me.Panel1)
        Me.grpCateDetail.ForeColor = System.Drawing.Color.Black
        Me.grpCateDetail.Name = "grpCateDetail"
        Me.grpCateDetail.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Name = "Panel1"
        '
        'grpPicture
        '
        Me.grpPicture.Controls.Add(Me.PBCatePic)
        resources.ApplyResources(Me.grpPicture, "grpPicture")
        Me.grpPicture.ForeColor = System.Drawing.Color.Black
        Me.grpPicture.Name = "grpPicture"
        Me.grpPicture.TabStop = False
        '
        'PBCatePic
        '
        resources.ApplyResources(Me.PBCatePic, "PBCatePic")
        Me.PBCatePic.Name = "PBCatePic"
        Me.PBCatePic.TabStop = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpenFile
        '
        resources.ApplyResources(Me.btnOpenFile, "btnOpenFile")
        Me.btnOpenFile.BackColor = System.Drawing.Color.White
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'FrmManageCate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmManageCate"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grpCateName.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.grpCateDetail.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpPicture.ResumeLayout(False)
        CType(Me.PBCatePic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtCateNameThai As System.Windows.Forms.TextBox
    Friend WithEvents grpCateName As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblGroupNameEng As System.Windows.Forms.Label
    Friend WithEvents txtCateNameEng As System.Windows.Forms.TextBox
    Friend WithEvents lblGrpNameThai As System.Windows.Forms.Label
    Friend WithEvents grpCateDetail As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PBCatePic As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents grpPicture As System.Windows.Forms.GroupBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
