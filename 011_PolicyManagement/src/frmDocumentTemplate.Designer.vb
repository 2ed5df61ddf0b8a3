<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDocumentTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDocumentTemplate))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.nLogoHeight = New System.Windows.Forms.NumericUpDown
        Me.nLogoWidth = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pbLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.nFontsize = New System.Windows.Forms.NumericUpDown
        Me.btnFont = New System.Windows.Forms.Button
        Me.txtFontname = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.rdoLandscape = New System.Windows.Forms.RadioButton
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.rdoPortrait = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbPaperType = New System.Windows.Forms.ComboBox
        Me.nWidth = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nMarginLeft = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.nHeight = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.nMarginTop = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nMarginBottom = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nMarginRight = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.tsControl = New System.Windows.Forms.ToolStrip
        Me.a_left = New System.Windows.Forms.ToolStripButton
        Me.a_center = New System.Windows.Forms.ToolStripButton
        Me.a_right = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.bold = New System.Windows.Forms.ToolStripButton
        Me.italic = New System.Windows.Forms.ToolStripButton
        Me.underline = New System.Windows.Forms.ToolStripButton
        Me.undo = New System.Windows.Forms.ToolStripButton
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.วันที่พิมพ์ = New System.Windows.Forms.Label
        Me.ชื่อเอกสาร = New System.Windows.Forms.Label
        Me.pnlLogo = New System.Windows.Forms.Panel
        Me.โลโก้หน่วยงาน = New System.Windows.Forms.PictureBox
        Me.เลขที่เอกสาร = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.printDoc = New System.Drawing.Printing.PrintDocument
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nFontsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMarginBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMarginRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.tsControl.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlLogo.SuspendLayout()
        CType(Me.โลโก้หน่วยงาน, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label21, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.nLogoHeight, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.nLogoWidth, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'nLogoHeight
        '
        Me.nLogoHeight.DecimalPlaces = 1
        Me.nLogoHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nLogoHeight, "nLogoHeight")
        Me.nLogoHeight.Name = "nLogoHeight"
        Me.nLogoHeight.Value = New Decimal(New Integer() {254, 0, 0, 131072})
        '
        'nLogoWidth
        '
        Me.nLogoWidth.DecimalPlaces = 1
        Me.nLogoWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nLogoWidth, "nLogoWidth")
        Me.nLogoWidth.Name = "nLogoWidth"
        Me.nLogoWidth.Value = New Decimal(New Integer() {254, 0, 0, 131072})
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pbLogo)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'pbLogo
        '
        resources.ApplyResources(Me.pbLogo, "pbLogo")
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.nFontsize, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnFont, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFontname, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'nFontsize
        '
        Me.nFontsize.DecimalPlaces = 1
        Me.nFontsize.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nFontsize, "nFontsize")
        Me.nFontsize.Name = "nFontsize"
        '
        'btnFont
        '
        resources.ApplyResources(Me.btnFont, "btnFont")
        Me.btnFont.Name = "btnFont"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'txtFontname
        '
        Me.txtFontname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtFontname, "txtFontname")
        Me.txtFontname.Name = "txtFontname"
        Me.txtFontname.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.rdoLandscape, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rdoPortrait, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'rdoLandscape
        '
        resources.ApplyResources(Me.rdoLandscape, "rdoLandscape")
        Me.rdoLandscape.Name = "rdoLandscape"
        Me.rdoLandscape.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'rdoPortrait
        '
        resources.ApplyResources(Me.rdoPortrait, "rdoPortrait")
        Me.rdoPortrait.Checked = True
        Me.rdoPortrait.Name = "rdoPortrait"
        Me.rdoPortrait.TabStop = True
        Me.rdoPortrait.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbPaperType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nWidth, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.nMarginLeft, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nHeight, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nMarginTop, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nMarginBottom, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.nMarginRight, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 5, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbPaperType
        '
        Me.cmbPaperType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPaperType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbPaperType, 2)
        Me.cmbPaperType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPaperType, "cmbPaperType")
        Me.cmbPaperType.FormattingEnabled = True
        Me.cmbPaperType.Items.AddRange(New Object() {resources.GetString("cmbPaperType.Items")})
        Me.cmbPaperType.Name = "cmbPaperType"
        '
        'nWidth
        '
        Me.nWidth.DecimalPlaces = 1
        Me.nWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nWidth, "nWidth")
        Me.nWidth.Name = "nWidth"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'nMarginLeft
        '
        Me.nMarginLeft.DecimalPlaces = 1
        Me.nMarginLeft.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nMarginLeft, "nMarginLeft")
        Me.nMarginLeft.Name = "nMarginLeft"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'nHeight
        '
        Me.nHeight.DecimalPlaces = 1
        Me.nHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nHeight, "nHeight")
        Me.nHeight.Name = "nHeight"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'nMarginTop
        '
        Me.nMarginTop.DecimalPlaces = 1
        Me.nMarginTop.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nMarginTop, "nMarginTop")
        Me.nMarginTop.Name = "nMarginTop"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'nMarginBottom
        '
        Me.nMarginBottom.DecimalPlaces = 1
        Me.nMarginBottom.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nMarginBottom, "nMarginBottom")
        Me.nMarginBottom.Name = "nMarginBottom"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'nMarginRight
        '
        Me.nMarginRight.DecimalPlaces = 1
        Me.nMarginRight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nMarginRight, "nMarginRight")
        Me.nMarginRight.Name = "nMarginRight"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tsControl)
        Me.GroupBox4.Controls.Add(Me.pnlHeader)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'tsControl
        '
        Me.tsControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.a_left, Me.a_center, Me.a_right, Me.ToolStripSeparator1, Me.bold, Me.italic, Me.underline, Me.undo})
        resources.ApplyResources(Me.tsControl, "tsControl")
        Me.tsControl.Name = "tsControl"
        '
        'a_left
        '
        Me.a_left.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.a_left, "a_left")
        Me.a_left.Name = "a_left"
        '
        'a_center
        '
        Me.a_center.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.a_center, "a_center")
        Me.a_center.Name = "a_center"
        '
        'a_right
        '
        Me.a_right.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.a_right, "a_right")
        Me.a_right.Name = "a_right"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'bold
        '
        Me.bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bold, "bold")
        Me.bold.Name = "bold"
        '
        'italic
        '
        Me.italic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.italic, "italic")
        Me.italic.Name = "italic"
        '
        'underline
        '
        Me.underline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.underline, "underline")
        Me.underline.Name = "underline"
        '
        'undo
        '
        Me.undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.undo, "undo")
        Me.undo.Name = "undo"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.Controls.Add(Me.วันที่พิมพ์)
        Me.pnlHeader.Controls.Add(Me.ชื่อเอกสาร)
        Me.pnlHeader.Controls.Add(Me.pnlLogo)
        Me.pnlHeader.Controls.Add(Me.เลขที่เอกสาร)
        resources.ApplyResources(Me.pnlHeader, "pnlHeader")
        Me.pnlHeader.Name = "pnlHeader"
        '
        'วันที่พิมพ์
        '
        resources.ApplyResources(Me.วันที่พิมพ์, "วันที่พิมพ์")
        Me.วันที่พิมพ์.Name = "วันที่พิมพ์"
        '
        'ชื่อเอกสาร
        '
        resources.ApplyResources(Me.ชื่อเอกสาร, "ชื่อเอกสาร")
        Me.ชื่อเอกสาร.Name = "ชื่อเอกสาร"
        '
        'pnlLogo
        '
        resources.ApplyResources(Me.pnlLogo, "pnlLogo")
        Me.pnlLogo.Controls.Add(Me.โลโก้หน่วยงาน)
        Me.pnlLogo.Name = "pnlLogo"
        '
        'โลโก้หน่วยงาน
        '
        resources.ApplyResources(Me.โลโก้หน่วยงาน, "โลโก้หน่วยงาน")
        Me.โลโก้หน่วยงาน.Name = "โลโก้หน่วยงาน"
        Me.โลโก้หน่วยงาน.TabStop = False
        '
        'เลขที่เอกสาร
        '
        resources.ApplyResources(Me.เลขที่เอกสาร, "เลขที่เอกสาร")
        Me.เลขที่เอกสาร.Name = "เลขที่เอกสาร"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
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
        'FrmDocumentTemplate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmDocumentTemplate"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nFontsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMarginBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMarginRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tsControl.ResumeLayout(False)
        Me.tsControl.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlLogo.ResumeLayout(False)
        CType(Me.โลโก้หน่วยงาน, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPaperType As System.Windows.Forms.ComboBox
    Friend WithEvents nWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdoLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rdoPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents nMarginBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents nMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents nMarginRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents tsControl As System.Windows.Forms.ToolStrip
    Friend WithEvents a_left As System.Windows.Forms.ToolStripButton
    Friend WithEvents a_center As System.Windows.Forms.ToolStripButton
    Friend WithEvents a_right As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents printDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents txtFontname As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nFontsize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nLogoWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents วันที่พิมพ์ As System.Windows.Forms.Label
    Friend WithEvents เลขที่เอกสาร As System.Windows.Forms.Label
    Friend WithEvents ชื่อเอกสาร As System.Windows.Forms.Label
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents โลโก้หน่วยงาน As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bold As System.Windows.Forms.ToolStripButton
    Friend WithEvents italic As System.Windows.Forms.ToolStripButton
    Friend WithEvents underline As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents undo As System.Windows.Forms.ToolStripButton

End Class
