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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHdLeader))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl00_04 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl07_08 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.cmb05 = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lbl00_04
        '
        resources.ApplyResources(Me.lbl00_04, "lbl00_04")
        Me.lbl00_04.Name = "lbl00_04"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmb06
        '
        resources.ApplyResources(Me.cmb06, "cmb06")
        Me.cmb06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb06.FormattingEnabled = True
        Me.cmb06.Items.AddRange(New Object() {resources.GetString("cmb06.Items"), resources.GetString("cmb06.Items1"), resources.GetString("cmb06.Items2"), resources.GetString("cmb06.Items3")})
        Me.cmb06.Name = "cmb06"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmb09
        '
        resources.ApplyResources(Me.cmb09, "cmb09")
        Me.cmb09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb09.FormattingEnabled = True
        Me.cmb09.Items.AddRange(New Object() {resources.GetString("cmb09.Items"), resources.GetString("cmb09.Items1")})
        Me.cmb09.Name = "cmb09"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lbl10
        '
        resources.ApplyResources(Me.lbl10, "lbl10")
        Me.lbl10.Name = "lbl10"
        '
        'lbl11
        '
        resources.ApplyResources(Me.lbl11, "lbl11")
        Me.lbl11.Name = "lbl11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lbl12_16
        '
        resources.ApplyResources(Me.lbl12_16, "lbl12_16")
        Me.lbl12_16.Name = "lbl12_16"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cmb17
        '
        Me.cmb17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmb17, "cmb17")
        Me.cmb17.FormattingEnabled = True
        Me.cmb17.Items.AddRange(New Object() {resources.GetString("cmb17.Items"), resources.GetString("cmb17.Items1"), resources.GetString("cmb17.Items2"), resources.GetString("cmb17.Items3"), resources.GetString("cmb17.Items4"), resources.GetString("cmb17.Items5"), resources.GetString("cmb17.Items6"), resources.GetString("cmb17.Items7")})
        Me.cmb17.Name = "cmb17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cmb18
        '
        resources.ApplyResources(Me.cmb18, "cmb18")
        Me.cmb18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb18.FormattingEnabled = True
        Me.cmb18.Items.AddRange(New Object() {resources.GetString("cmb18.Items"), resources.GetString("cmb18.Items1")})
        Me.cmb18.Name = "cmb18"
        '
        'lbl20_23
        '
        resources.ApplyResources(Me.lbl20_23, "lbl20_23")
        Me.lbl20_23.Name = "lbl20_23"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl20_23, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl07_08, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb18, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl10, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl12_16, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl11, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl00_04, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb09, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb06, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl19, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb17, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb05, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lbl07_08
        '
        resources.ApplyResources(Me.lbl07_08, "lbl07_08")
        Me.lbl07_08.Name = "lbl07_08"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lbl19
        '
        resources.ApplyResources(Me.lbl19, "lbl19")
        Me.lbl19.Name = "lbl19"
        '
        'cmb05
        '
        Me.cmb05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmb05, "cmb05")
        Me.cmb05.FormattingEnabled = True
        Me.cmb05.Items.AddRange(New Object() {resources.GetString("cmb05.Items"), resources.GetString("cmb05.Items1"), resources.GetString("cmb05.Items2")})
        Me.cmb05.Name = "cmb05"
        '
        'FrmHdLeader
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHdLeader"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl00_04 As System.Windows.Forms.Label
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
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl07_08 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmb05 As System.Windows.Forms.ComboBox

End Class
