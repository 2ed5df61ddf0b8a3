<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIndxLeader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIndxLeader))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cmb17 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmb18 = New System.Windows.Forms.ComboBox()
        Me.cmb08 = New System.Windows.Forms.ComboBox()
        Me.cmb06 = New System.Windows.Forms.ComboBox()
        Me.lbl12_16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmb19 = New System.Windows.Forms.ComboBox()
        Me.cmb09 = New System.Windows.Forms.ComboBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl20_23 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl00_04 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.cmb07 = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cmb17
        '
        Me.cmb17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb17.FormattingEnabled = True
        Me.cmb17.Items.AddRange(New Object() {resources.GetString("cmb17.Items"), resources.GetString("cmb17.Items1"), resources.GetString("cmb17.Items2"), resources.GetString("cmb17.Items3"), resources.GetString("cmb17.Items4"), resources.GetString("cmb17.Items5"), resources.GetString("cmb17.Items6"), resources.GetString("cmb17.Items7"), resources.GetString("cmb17.Items8"), resources.GetString("cmb17.Items9")})
        resources.ApplyResources(Me.cmb17, "cmb17")
        Me.cmb17.Name = "cmb17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cmb18
        '
        Me.cmb18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb18.FormattingEnabled = True
        Me.cmb18.Items.AddRange(New Object() {resources.GetString("cmb18.Items"), resources.GetString("cmb18.Items1"), resources.GetString("cmb18.Items2"), resources.GetString("cmb18.Items3"), resources.GetString("cmb18.Items4")})
        resources.ApplyResources(Me.cmb18, "cmb18")
        Me.cmb18.Name = "cmb18"
        '
        'cmb08
        '
        Me.cmb08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb08.FormattingEnabled = True
        Me.cmb08.Items.AddRange(New Object() {resources.GetString("cmb08.Items"), resources.GetString("cmb08.Items1")})
        resources.ApplyResources(Me.cmb08, "cmb08")
        Me.cmb08.Name = "cmb08"
        '
        'cmb06
        '
        Me.cmb06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb06.FormattingEnabled = True
        Me.cmb06.Items.AddRange(New Object() {resources.GetString("cmb06.Items"), resources.GetString("cmb06.Items1"), resources.GetString("cmb06.Items2"), resources.GetString("cmb06.Items3"), resources.GetString("cmb06.Items4"), resources.GetString("cmb06.Items5"), resources.GetString("cmb06.Items6"), resources.GetString("cmb06.Items7"), resources.GetString("cmb06.Items8"), resources.GetString("cmb06.Items9"), resources.GetString("cmb06.Items10"), resources.GetString("cmb06.Items11"), resources.GetString("cmb06.Items12"), resources.GetString("cmb06.Items13")})
        resources.ApplyResources(Me.cmb06, "cmb06")
        Me.cmb06.Name = "cmb06"
        '
        'lbl12_16
        '
        resources.ApplyResources(Me.lbl12_16, "lbl12_16")
        Me.lbl12_16.Name = "lbl12_16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cmb19
        '
        Me.cmb19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb19.FormattingEnabled = True
        Me.cmb19.Items.AddRange(New Object() {resources.GetString("cmb19.Items"), resources.GetString("cmb19.Items1"), resources.GetString("cmb19.Items2"), resources.GetString("cmb19.Items3")})
        resources.ApplyResources(Me.cmb19, "cmb19")
        Me.cmb19.Name = "cmb19"
        '
        'cmb09
        '
        Me.cmb09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb09.FormattingEnabled = True
        Me.cmb09.Items.AddRange(New Object() {resources.GetString("cmb09.Items"), resources.GetString("cmb09.Items1")})
        resources.ApplyResources(Me.cmb09, "cmb09")
        Me.cmb09.Name = "cmb09"
        '
        'lbl11
        '
        resources.ApplyResources(Me.lbl11, "lbl11")
        Me.lbl11.Name = "lbl11"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lbl20_23
        '
        resources.ApplyResources(Me.lbl20_23, "lbl20_23")
        Me.lbl20_23.Name = "lbl20_23"
        '
        'lbl10
        '
        resources.ApplyResources(Me.lbl10, "lbl10")
        Me.lbl10.Name = "lbl10"
        '
        'lbl00_04
        '
        resources.ApplyResources(Me.lbl00_04, "lbl00_04")
        Me.lbl00_04.Name = "lbl00_04"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lbl05
        '
        resources.ApplyResources(Me.lbl05, "lbl05")
        Me.lbl05.Name = "lbl05"
        '
        'cmb07
        '
        Me.cmb07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb07.FormattingEnabled = True
        Me.cmb07.Items.AddRange(New Object() {resources.GetString("cmb07.Items"), resources.GetString("cmb07.Items1"), resources.GetString("cmb07.Items2"), resources.GetString("cmb07.Items3"), resources.GetString("cmb07.Items4"), resources.GetString("cmb07.Items5"), resources.GetString("cmb07.Items6")})
        resources.ApplyResources(Me.cmb07, "cmb07")
        Me.cmb07.Name = "cmb07"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cmb07)
        Me.Panel2.Controls.Add(Me.lbl05)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lbl00_04)
        Me.Panel2.Controls.Add(Me.lbl10)
        Me.Panel2.Controls.Add(Me.lbl20_23)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.lbl11)
        Me.Panel2.Controls.Add(Me.cmb09)
        Me.Panel2.Controls.Add(Me.cmb19)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.lbl12_16)
        Me.Panel2.Controls.Add(Me.cmb06)
        Me.Panel2.Controls.Add(Me.cmb08)
        Me.Panel2.Controls.Add(Me.cmb18)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.cmb17)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'FrmIndxLeader
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIndxLeader"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb07 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl00_04 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl20_23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents cmb09 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbl12_16 As System.Windows.Forms.Label
    Friend WithEvents cmb06 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb08 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmb17 As System.Windows.Forms.ComboBox
End Class
