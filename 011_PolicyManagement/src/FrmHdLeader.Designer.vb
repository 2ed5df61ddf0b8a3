<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHdLeader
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl00_04 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb06 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb09 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl12_16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmb17 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmb18 = New System.Windows.Forms.ComboBox()
        Me.lbl20_23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl07_08 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Size = New System.Drawing.Size(400, 382)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(159, 20)
        Me.lblTitle.Text = "MARC Holdings : Leader"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(15, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "00-04 Record length :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl00_04
        '
        Me.lbl00_04.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl00_04.Location = New System.Drawing.Point(158, 12)
        Me.lbl00_04.Name = "lbl00_04"
        Me.lbl00_04.Size = New System.Drawing.Size(44, 25)
        Me.lbl00_04.TabIndex = 1
        Me.lbl00_04.Text = "####"
        Me.lbl00_04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(30, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "05 Record status :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl05.Location = New System.Drawing.Point(159, 37)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(48, 25)
        Me.lbl05.TabIndex = 3
        Me.lbl05.Text = "n"
        Me.lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(24, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "06 Type of record :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb06
        '
        Me.cmb06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb06.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmb06.FormattingEnabled = True
        Me.cmb06.Items.AddRange(New Object() {"u Unknown ", "v Multipart item holdings ", "x Single-part item holdings ", "y Serial item holdings "})
        Me.cmb06.Location = New System.Drawing.Point(159, 65)
        Me.cmb06.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb06.Name = "cmb06"
        Me.cmb06.Size = New System.Drawing.Size(232, 24)
        Me.cmb06.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(12, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 25)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "09 Character coding :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb09
        '
        Me.cmb09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb09.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmb09.FormattingEnabled = True
        Me.cmb09.Items.AddRange(New Object() {"# - MARC-8", "a - UCS/Unicode"})
        Me.cmb09.Location = New System.Drawing.Point(160, 119)
        Me.cmb09.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb09.Name = "cmb09"
        Me.cmb09.Size = New System.Drawing.Size(232, 24)
        Me.cmb09.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label9.Location = New System.Drawing.Point(21, 145)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 26)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "10 Indicator count :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl10.Location = New System.Drawing.Point(162, 146)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(44, 25)
        Me.lbl10.TabIndex = 13
        Me.lbl10.Text = "2"
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl11.Location = New System.Drawing.Point(163, 173)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(44, 25)
        Me.lbl11.TabIndex = 15
        Me.lbl11.Text = "2"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(20, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(132, 25)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "11 Subfield count :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl12_16
        '
        Me.lbl12_16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl12_16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl12_16.Location = New System.Drawing.Point(156, 200)
        Me.lbl12_16.Name = "lbl12_16"
        Me.lbl12_16.Size = New System.Drawing.Size(60, 25)
        Me.lbl12_16.TabIndex = 17
        Me.lbl12_16.Text = "#####"
        Me.lbl12_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(19, 199)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(132, 26)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "12-16 Base address :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(23, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 25)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "17 Encoding level :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb17
        '
        Me.cmb17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmb17.FormattingEnabled = True
        Me.cmb17.Items.AddRange(New Object() {"1 Holding level 1 ", "2 Holdings level 2 ", "3 Holdings level 3 ", "4 Holdings level 4 ", "5 Holdings level 4 with piece designation ", "m Mixed level ", "u Unknown ", "z Other level"})
        Me.cmb17.Location = New System.Drawing.Point(160, 228)
        Me.cmb17.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb17.Name = "cmb17"
        Me.cmb17.Size = New System.Drawing.Size(232, 24)
        Me.cmb17.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(22, 281)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 26)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "18 Item information :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb18
        '
        Me.cmb18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmb18.FormattingEnabled = True
        Me.cmb18.Items.AddRange(New Object() {"i - Item information", "n - No item information "})
        Me.cmb18.Location = New System.Drawing.Point(159, 281)
        Me.cmb18.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb18.Name = "cmb18"
        Me.cmb18.Size = New System.Drawing.Size(233, 24)
        Me.cmb18.TabIndex = 21
        '
        'lbl20_23
        '
        Me.lbl20_23.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl20_23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl20_23.Location = New System.Drawing.Point(157, 313)
        Me.lbl20_23.Name = "lbl20_23"
        Me.lbl20_23.Size = New System.Drawing.Size(44, 25)
        Me.lbl20_23.TabIndex = 25
        Me.lbl20_23.Text = "4500"
        Me.lbl20_23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(24, 311)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 26)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "20-23 Entry map :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 341)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(396, 39)
        Me.Panel1.TabIndex = 26
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(322, 4)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 28)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(246, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 28)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl07_08)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lbl19)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lbl00_04)
        Me.Panel2.Controls.Add(Me.lbl10)
        Me.Panel2.Controls.Add(Me.lbl20_23)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.lbl11)
        Me.Panel2.Controls.Add(Me.lbl05)
        Me.Panel2.Controls.Add(Me.cmb09)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lbl12_16)
        Me.Panel2.Controls.Add(Me.cmb06)
        Me.Panel2.Controls.Add(Me.cmb18)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.cmb17)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(396, 378)
        Me.Panel2.TabIndex = 27
        '
        'lbl07_08
        '
        Me.lbl07_08.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl07_08.Location = New System.Drawing.Point(160, 91)
        Me.lbl07_08.Name = "lbl07_08"
        Me.lbl07_08.Size = New System.Drawing.Size(44, 25)
        Me.lbl07_08.TabIndex = 70
        Me.lbl07_08.Text = "##"
        Me.lbl07_08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(24, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 26)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "07-08 Undefined  :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl19
        '
        Me.lbl19.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lbl19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl19.Location = New System.Drawing.Point(159, 254)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(44, 25)
        Me.lbl19.TabIndex = 68
        Me.lbl19.Text = "#"
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(23, 254)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 25)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "19 Undefined  :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmHdLeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(404, 406)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHdLeader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MARC Holdings : Leader"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl00_04 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb06 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb09 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl12_16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmb17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmb18 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl20_23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl07_08 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
