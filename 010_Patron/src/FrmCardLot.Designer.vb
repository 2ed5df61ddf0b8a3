<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCardLot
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCardLot))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.dgvPatron = New System.Windows.Forms.DataGridView()
        Me.colcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colexpiredate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpicpath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colimage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colremove = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tscviewlot = New System.Windows.Forms.ToolStripButton()
        Me.tsbView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintCard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtPatronCode = New System.Windows.Forms.RadioButton()
        Me.rbtImport = New System.Windows.Forms.RadioButton()
        Me.btnLoadPatroncode = New System.Windows.Forms.Button()
        Me.pbload = New System.Windows.Forms.PictureBox()
        Me.lblexample = New System.Windows.Forms.LinkLabel()
        Me.txtstart = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtend = New System.Windows.Forms.TextBox()
        Me.txtpatronfile = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtpage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.imglist16 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BwCheckImgPath = New System.ComponentModel.BackgroundWorker()
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvPatron, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel6)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.chkAll)
        Me.Panel4.Controls.Add(Me.dgvPatron)
        Me.Panel4.Controls.Add(Me.ToolStrip2)
        Me.Panel4.Controls.Add(Me.ToolStrip1)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.ToolTip1.SetToolTip(Me.chkAll, resources.GetString("chkAll.ToolTip"))
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'dgvPatron
        '
        resources.ApplyResources(Me.dgvPatron, "dgvPatron")
        Me.dgvPatron.AllowUserToAddRows = False
        Me.dgvPatron.AllowUserToDeleteRows = False
        Me.dgvPatron.AllowUserToOrderColumns = True
        Me.dgvPatron.AllowUserToResizeColumns = False
        Me.dgvPatron.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPatron.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPatron.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPatron.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPatron.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatron.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colcheck, Me.colpatroncode, Me.colexpiredate, Me.colpatronid, Me.colpicpath, Me.colimage, Me.colremove})
        Me.dgvPatron.Name = "dgvPatron"
        Me.dgvPatron.RowHeadersVisible = False
        Me.dgvPatron.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvPatron, resources.GetString("dgvPatron.ToolTip"))
        '
        'colcheck
        '
        resources.ApplyResources(Me.colcheck, "colcheck")
        Me.colcheck.Name = "colcheck"
        '
        'colpatroncode
        '
        Me.colpatroncode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colpatroncode, "colpatroncode")
        Me.colpatroncode.Name = "colpatroncode"
        Me.colpatroncode.ReadOnly = True
        '
        'colexpiredate
        '
        resources.ApplyResources(Me.colexpiredate, "colexpiredate")
        Me.colexpiredate.Name = "colexpiredate"
        Me.colexpiredate.ReadOnly = True
        '
        'colpatronid
        '
        resources.ApplyResources(Me.colpatronid, "colpatronid")
        Me.colpatronid.Name = "colpatronid"
        '
        'colpicpath
        '
        resources.ApplyResources(Me.colpicpath, "colpicpath")
        Me.colpicpath.Name = "colpicpath"
        '
        'colimage
        '
        resources.ApplyResources(Me.colimage, "colimage")
        Me.colimage.Name = "colimage"
        '
        'colremove
        '
        resources.ApplyResources(Me.colremove, "colremove")
        Me.colremove.Image = My.Resources.Resources.GridDelete16
        Me.colremove.Name = "colremove"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscviewlot, Me.tsbView, Me.ToolStripSeparator1, Me.tsbPrintCard})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
        '
        'tscviewlot
        '
        resources.ApplyResources(Me.tscviewlot, "tscviewlot")
        Me.tscviewlot.ForeColor = System.Drawing.Color.DimGray
        Me.tscviewlot.Image = My.Resources.Resources.MemberCard16
        Me.tscviewlot.Name = "tscviewlot"
        '
        'tsbView
        '
        resources.ApplyResources(Me.tsbView, "tsbView")
        Me.tsbView.ForeColor = System.Drawing.Color.DimGray
        Me.tsbView.Image = My.Resources.Resources.MemberCard16
        Me.tsbView.Name = "tsbView"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsbPrintCard
        '
        resources.ApplyResources(Me.tsbPrintCard, "tsbPrintCard")
        Me.tsbPrintCard.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintCard.Image = My.Resources.Resources.Print32
        Me.tsbPrintCard.Name = "tsbPrintCard"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.lbltotal, Me.ToolStripLabel4, Me.ToolStripLabel5})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'lbltotal
        '
        resources.ApplyResources(Me.lbltotal, "lbltotal")
        Me.lbltotal.Name = "lbltotal"
        '
        'ToolStripLabel4
        '
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'ToolStripLabel5
        '
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        Me.ToolStripLabel5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.rbtPatronCode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtImport, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnLoadPatroncode, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.pbload, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblexample, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtstart, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtend, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpatronfile, 2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'rbtPatronCode
        '
        resources.ApplyResources(Me.rbtPatronCode, "rbtPatronCode")
        Me.rbtPatronCode.Checked = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.rbtPatronCode, 3)
        Me.rbtPatronCode.Name = "rbtPatronCode"
        Me.rbtPatronCode.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbtPatronCode, resources.GetString("rbtPatronCode.ToolTip"))
        Me.rbtPatronCode.UseVisualStyleBackColor = True
        '
        'rbtImport
        '
        resources.ApplyResources(Me.rbtImport, "rbtImport")
        Me.TableLayoutPanel1.SetColumnSpan(Me.rbtImport, 2)
        Me.rbtImport.Name = "rbtImport"
        Me.ToolTip1.SetToolTip(Me.rbtImport, resources.GetString("rbtImport.ToolTip"))
        Me.rbtImport.UseVisualStyleBackColor = True
        '
        'btnLoadPatroncode
        '
        resources.ApplyResources(Me.btnLoadPatroncode, "btnLoadPatroncode")
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnLoadPatroncode, 2)
        Me.btnLoadPatroncode.Name = "btnLoadPatroncode"
        Me.ToolTip1.SetToolTip(Me.btnLoadPatroncode, resources.GetString("btnLoadPatroncode.ToolTip"))
        Me.btnLoadPatroncode.UseVisualStyleBackColor = True
        '
        'pbload
        '
        resources.ApplyResources(Me.pbload, "pbload")
        Me.pbload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbload.Image = My.Resources.Resources.Open32
        Me.pbload.Name = "pbload"
        Me.pbload.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbload, resources.GetString("pbload.ToolTip"))
        '
        'lblexample
        '
        resources.ApplyResources(Me.lblexample, "lblexample")
        Me.lblexample.Name = "lblexample"
        Me.lblexample.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lblexample, resources.GetString("lblexample.ToolTip"))
        '
        'txtstart
        '
        resources.ApplyResources(Me.txtstart, "txtstart")
        Me.txtstart.Name = "txtstart"
        Me.ToolTip1.SetToolTip(Me.txtstart, resources.GetString("txtstart.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'txtend
        '
        resources.ApplyResources(Me.txtend, "txtend")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtend, 3)
        Me.txtend.Name = "txtend"
        Me.ToolTip1.SetToolTip(Me.txtend, resources.GetString("txtend.ToolTip"))
        '
        'txtpatronfile
        '
        resources.ApplyResources(Me.txtpatronfile, "txtpatronfile")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtpatronfile, 4)
        Me.txtpatronfile.Name = "txtpatronfile"
        Me.txtpatronfile.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtpatronfile, resources.GetString("txtpatronfile.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel3.Controls.Add(Me.ToolStrip5)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.DarkGray
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.FlowLayoutPanel1, resources.GetString("FlowLayoutPanel1.ToolTip"))
        '
        'ToolStrip5
        '
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cboRowPerPage, Me.ToolStripLabel3, Me.btnLastPage, Me.btnNext, Me.lblallpage, Me.txtpage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolTip1.SetToolTip(Me.ToolStrip5, resources.GetString("ToolStrip5.ToolTip"))
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'cboRowPerPage
        '
        resources.ApplyResources(Me.cboRowPerPage, "cboRowPerPage")
        Me.cboRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'btnLastPage
        '
        resources.ApplyResources(Me.btnLastPage, "btnLastPage")
        Me.btnLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLastPage.Image = My.Resources.Resources.LastPage
        Me.btnLastPage.Name = "btnLastPage"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = My.Resources.Resources._Next
        Me.btnNext.Name = "btnNext"
        '
        'lblallpage
        '
        resources.ApplyResources(Me.lblallpage, "lblallpage")
        Me.lblallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblallpage.Name = "lblallpage"
        '
        'txtpage
        '
        resources.ApplyResources(Me.txtpage, "txtpage")
        Me.txtpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtpage.Name = "txtpage"
        '
        'btnPrv
        '
        resources.ApplyResources(Me.btnPrv, "btnPrv")
        Me.btnPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrv.Image = My.Resources.Resources.Previous
        Me.btnPrv.Name = "btnPrv"
        '
        'btnFirstPage
        '
        resources.ApplyResources(Me.btnFirstPage, "btnFirstPage")
        Me.btnFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirstPage.Image = My.Resources.Resources.FirstPage
        Me.btnFirstPage.Name = "btnFirstPage"
        '
        'imglist16
        '
        Me.imglist16.ImageStream = CType(resources.GetObject("imglist16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist16.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist16.Images.SetKeyName(0, "Check-Out16x16.png")
        Me.imglist16.Images.SetKeyName(1, "Complete16x16.png")
        Me.imglist16.Images.SetKeyName(2, "Error16x16.png")
        Me.imglist16.Images.SetKeyName(3, "Fine-Payment16x16.png")
        Me.imglist16.Images.SetKeyName(4, "History16x16.png")
        Me.imglist16.Images.SetKeyName(5, "Hold16x16.png")
        Me.imglist16.Images.SetKeyName(6, "Lost-Item16x16.png")
        Me.imglist16.Images.SetKeyName(7, "leftarrow1.png")
        Me.imglist16.Images.SetKeyName(8, "leftarrow2.png")
        Me.imglist16.Images.SetKeyName(9, "rightarrow.png")
        Me.imglist16.Images.SetKeyName(10, "rightarrow2.png")
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.ReportViewer1)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'ReportViewer1
        '
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ToolTip1.SetToolTip(Me.ReportViewer1, resources.GetString("ReportViewer1.ToolTip"))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.GroupBox1)
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Name = "Panel6"
        Me.ToolTip1.SetToolTip(Me.Panel6, resources.GetString("Panel6.ToolTip"))
        '
        'FrmCardLot
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "FrmCardLot"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dgvPatron, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pbload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoadPatroncode As System.Windows.Forms.Button
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents txtstart As System.Windows.Forms.TextBox
    Friend WithEvents txtpatronfile As System.Windows.Forms.TextBox
    Friend WithEvents rbtImport As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPatronCode As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblexample As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BwCheckImgPath As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsbView As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents dgvPatron As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents imglist16 As System.Windows.Forms.ImageList
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tscviewlot As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pbload As System.Windows.Forms.PictureBox
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboRowPerPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtpage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrv As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblallpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents colcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colexpiredate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpicpath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colimage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colremove As System.Windows.Forms.DataGridViewImageColumn

End Class
