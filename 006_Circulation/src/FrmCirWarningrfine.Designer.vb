<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirWarningRfine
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirWarningRfine))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvrfine = New System.Windows.Forms.DataGridView()
        Me.colrfineCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colpatronemail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumfine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrint = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colsendmail = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colexpstatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colsendmailstatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmailresult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSendmail = New System.Windows.Forms.ToolStripButton()
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbstopsendmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbbatchmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbstopexport = New System.Windows.Forms.ToolStripButton()
        Me.tsbexportpdf = New System.Windows.Forms.ToolStripButton()
        Me.tsbsetting = New System.Windows.Forms.ToolStripButton()
        Me.tsbresult = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSearchMember = New System.Windows.Forms.Button()
        Me.rbtViewSelected = New System.Windows.Forms.RadioButton()
        Me.rbtViewAll = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPatroncode = New BelsaVik.WaterMarkTextBox()
        Me.pnlfilterdiffdate = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdatediff = New System.Windows.Forms.TextBox()
        Me.cbocondition = New System.Windows.Forms.ComboBox()
        Me.rbtdiffdate = New System.Windows.Forms.RadioButton()
        Me.btnsearchdatediff = New System.Windows.Forms.Button()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cboRowPerPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.lblallpage = New System.Windows.Forms.ToolStripLabel()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.btnPrv = New System.Windows.Forms.ToolStripButton()
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvrfine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlfilterdiffdate.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvrfine)
        Me.pnlBackground.Controls.Add(Me.ToolStrip2)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvrfine
        '
        Me.dgvrfine.AllowUserToAddRows = False
        Me.dgvrfine.AllowUserToDeleteRows = False
        Me.dgvrfine.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvrfine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvrfine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvrfine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvrfine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvrfine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrfineCheck, Me.DataGridViewTextBoxColumn70, Me.colpatroncode, Me.colpatronname, Me.DataGridViewTextBoxColumn75, Me.colpatronemail, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn78, Me.ColSumfine, Me.colPrint, Me.colsendmail, Me.Colexpstatus, Me.Colsendmailstatus, Me.colnote, Me.Colmailresult, Me.colPatronid, Me.Column1})
        resources.ApplyResources(Me.dgvrfine, "dgvrfine")
        Me.dgvrfine.MultiSelect = False
        Me.dgvrfine.Name = "dgvrfine"
        Me.dgvrfine.RowHeadersVisible = False
        Me.dgvrfine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colrfineCheck
        '
        Me.colrfineCheck.FalseValue = "False"
        resources.ApplyResources(Me.colrfineCheck, "colrfineCheck")
        Me.colrfineCheck.Name = "colrfineCheck"
        Me.colrfineCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colrfineCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colrfineCheck.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn70
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn70.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn70, "DataGridViewTextBoxColumn70")
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colpatroncode
        '
        resources.ApplyResources(Me.colpatroncode, "colpatroncode")
        Me.colpatroncode.Name = "colpatroncode"
        Me.colpatroncode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colpatronname
        '
        resources.ApplyResources(Me.colpatronname, "colpatronname")
        Me.colpatronname.Name = "colpatronname"
        Me.colpatronname.ReadOnly = True
        Me.colpatronname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn75
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn75, "DataGridViewTextBoxColumn75")
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        Me.DataGridViewTextBoxColumn75.ReadOnly = True
        Me.DataGridViewTextBoxColumn75.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colpatronemail
        '
        resources.ApplyResources(Me.colpatronemail, "colpatronemail")
        Me.colpatronemail.Name = "colpatronemail"
        Me.colpatronemail.ReadOnly = True
        Me.colpatronemail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn76
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn76, "DataGridViewTextBoxColumn76")
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.ReadOnly = True
        Me.DataGridViewTextBoxColumn76.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn78
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn78.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn78, "DataGridViewTextBoxColumn78")
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.ReadOnly = True
        Me.DataGridViewTextBoxColumn78.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSumfine
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColSumfine.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColSumfine, "ColSumfine")
        Me.ColSumfine.Name = "ColSumfine"
        Me.ColSumfine.ReadOnly = True
        Me.ColSumfine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPrint
        '
        resources.ApplyResources(Me.colPrint, "colPrint")
        Me.colPrint.Name = "colPrint"
        Me.colPrint.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colsendmail
        '
        resources.ApplyResources(Me.colsendmail, "colsendmail")
        Me.colsendmail.Name = "colsendmail"
        Me.colsendmail.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Colexpstatus
        '
        resources.ApplyResources(Me.Colexpstatus, "Colexpstatus")
        Me.Colexpstatus.Name = "Colexpstatus"
        Me.Colexpstatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Colsendmailstatus
        '
        resources.ApplyResources(Me.Colsendmailstatus, "Colsendmailstatus")
        Me.Colsendmailstatus.Name = "Colsendmailstatus"
        Me.Colsendmailstatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colnote
        '
        resources.ApplyResources(Me.colnote, "colnote")
        Me.colnote.Name = "colnote"
        Me.colnote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colmailresult
        '
        Me.Colmailresult.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Colmailresult, "Colmailresult")
        Me.Colmailresult.Name = "Colmailresult"
        '
        'colPatronid
        '
        resources.ApplyResources(Me.colPatronid, "colPatronid")
        Me.colPatronid.Name = "colPatronid"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tss1, Me.tsbSendmail, Me.tss2, Me.tsbstopsendmail, Me.tsbbatchmail, Me.tsbstopexport, Me.tsbexportpdf, Me.tsbsetting, Me.tsbresult})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbPrint
        '
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        Me.tsbPrint.Name = "tsbPrint"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        resources.ApplyResources(Me.tss1, "tss1")
        '
        'tsbSendmail
        '
        resources.ApplyResources(Me.tsbSendmail, "tsbSendmail")
        Me.tsbSendmail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSendmail.Image = My.Resources.Resources.SendMail32
        Me.tsbSendmail.Name = "tsbSendmail"
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        resources.ApplyResources(Me.tss2, "tss2")
        '
        'tsbstopsendmail
        '
        Me.tsbstopsendmail.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbstopsendmail, "tsbstopsendmail")
        Me.tsbstopsendmail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbstopsendmail.Image = My.Resources.Resources.stop_red32
        Me.tsbstopsendmail.Name = "tsbstopsendmail"
        '
        'tsbbatchmail
        '
        Me.tsbbatchmail.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbbatchmail, "tsbbatchmail")
        Me.tsbbatchmail.ForeColor = System.Drawing.Color.DimGray
        Me.tsbbatchmail.Image = My.Resources.Resources.SendMail32
        Me.tsbbatchmail.Name = "tsbbatchmail"
        '
        'tsbstopexport
        '
        Me.tsbstopexport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbstopexport, "tsbstopexport")
        Me.tsbstopexport.ForeColor = System.Drawing.Color.DimGray
        Me.tsbstopexport.Name = "tsbstopexport"
        '
        'tsbexportpdf
        '
        Me.tsbexportpdf.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbexportpdf, "tsbexportpdf")
        Me.tsbexportpdf.ForeColor = System.Drawing.Color.DimGray
        Me.tsbexportpdf.Image = My.Resources.Resources.Print32
        Me.tsbexportpdf.Name = "tsbexportpdf"
        '
        'tsbsetting
        '
        Me.tsbsetting.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbsetting, "tsbsetting")
        Me.tsbsetting.ForeColor = System.Drawing.Color.DimGray
        Me.tsbsetting.Image = My.Resources.Resources.Config32
        Me.tsbsetting.Name = "tsbsetting"
        '
        'tsbresult
        '
        Me.tsbresult.ForeColor = System.Drawing.Color.DimGray
        Me.tsbresult.Name = "tsbresult"
        resources.ApplyResources(Me.tsbresult, "tsbresult")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearchMember, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtViewSelected, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtViewAll, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPatroncode, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlfilterdiffdate, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtdiffdate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnsearchdatediff, 5, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnSearchMember
        '
        Me.btnSearchMember.Image = My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.btnSearchMember, "btnSearchMember")
        Me.btnSearchMember.Name = "btnSearchMember"
        Me.ToolTip1.SetToolTip(Me.btnSearchMember, resources.GetString("btnSearchMember.ToolTip"))
        Me.btnSearchMember.UseVisualStyleBackColor = True
        '
        'rbtViewSelected
        '
        resources.ApplyResources(Me.rbtViewSelected, "rbtViewSelected")
        Me.rbtViewSelected.Checked = True
        Me.rbtViewSelected.Name = "rbtViewSelected"
        Me.rbtViewSelected.TabStop = True
        Me.rbtViewSelected.UseVisualStyleBackColor = True
        '
        'rbtViewAll
        '
        resources.ApplyResources(Me.rbtViewAll, "rbtViewAll")
        Me.rbtViewAll.Name = "rbtViewAll"
        Me.rbtViewAll.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtPatroncode
        '
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPatroncode, 3)
        Me.txtPatroncode.Name = "txtPatroncode"
        Me.txtPatroncode.WaterMarkColor = System.Drawing.Color.Gray
        Me.txtPatroncode.WaterMarkText = "รหัสสมาชิก"
        '
        'pnlfilterdiffdate
        '
        Me.pnlfilterdiffdate.Controls.Add(Me.Label1)
        Me.pnlfilterdiffdate.Controls.Add(Me.txtdatediff)
        Me.pnlfilterdiffdate.Controls.Add(Me.cbocondition)
        resources.ApplyResources(Me.pnlfilterdiffdate, "pnlfilterdiffdate")
        Me.pnlfilterdiffdate.Name = "pnlfilterdiffdate"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtdatediff
        '
        resources.ApplyResources(Me.txtdatediff, "txtdatediff")
        Me.txtdatediff.Name = "txtdatediff"
        '
        'cbocondition
        '
        Me.cbocondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbocondition.FormattingEnabled = True
        Me.cbocondition.Items.AddRange(New Object() {resources.GetString("cbocondition.Items"), resources.GetString("cbocondition.Items1"), resources.GetString("cbocondition.Items2")})
        resources.ApplyResources(Me.cbocondition, "cbocondition")
        Me.cbocondition.Name = "cbocondition"
        '
        'rbtdiffdate
        '
        resources.ApplyResources(Me.rbtdiffdate, "rbtdiffdate")
        Me.TableLayoutPanel1.SetColumnSpan(Me.rbtdiffdate, 2)
        Me.rbtdiffdate.Name = "rbtdiffdate"
        Me.rbtdiffdate.UseVisualStyleBackColor = True
        '
        'btnsearchdatediff
        '
        Me.btnsearchdatediff.Image = My.Resources.Resources.FormSearch20
        resources.ApplyResources(Me.btnsearchdatediff, "btnsearchdatediff")
        Me.btnsearchdatediff.Name = "btnsearchdatediff"
        Me.ToolTip1.SetToolTip(Me.btnsearchdatediff, resources.GetString("btnsearchdatediff.ToolTip"))
        Me.btnsearchdatediff.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cboRowPerPage, Me.ToolStripLabel2, Me.btnLastPage, Me.btnNext, Me.lblallpage, Me.txtPage, Me.btnPrv, Me.btnFirstPage})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'cboRowPerPage
        '
        resources.ApplyResources(Me.cboRowPerPage, "cboRowPerPage")
        Me.cboRowPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRowPerPage.Items.AddRange(New Object() {resources.GetString("cboRowPerPage.Items"), resources.GetString("cboRowPerPage.Items1"), resources.GetString("cboRowPerPage.Items2"), resources.GetString("cboRowPerPage.Items3")})
        Me.cboRowPerPage.Name = "cboRowPerPage"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'btnLastPage
        '
        Me.btnLastPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnLastPage, "btnLastPage")
        Me.btnLastPage.Name = "btnLastPage"
        '
        'btnNext
        '
        Me.btnNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'lblallpage
        '
        Me.lblallpage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblallpage.Name = "lblallpage"
        resources.ApplyResources(Me.lblallpage, "lblallpage")
        '
        'txtPage
        '
        Me.txtPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtPage, "txtPage")
        Me.txtPage.Name = "txtPage"
        '
        'btnPrv
        '
        Me.btnPrv.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPrv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnPrv, "btnPrv")
        Me.btnPrv.Name = "btnPrv"
        '
        'btnFirstPage
        '
        Me.btnFirstPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btnFirstPage, "btnFirstPage")
        Me.btnFirstPage.Name = "btnFirstPage"
        '
        'FrmCirWarningRfine
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirWarningRfine"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvrfine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlfilterdiffdate.ResumeLayout(False)
        Me.pnlfilterdiffdate.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvrfine As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSendmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboRowPerPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblallpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnPrv As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSearchMember As System.Windows.Forms.Button
    Friend WithEvents rbtViewSelected As System.Windows.Forms.RadioButton
    Friend WithEvents txtPatroncode As BelsaVik.WaterMarkTextBox
    Friend WithEvents rbtViewAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsbsetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbexportpdf As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbstopexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbbatchmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbstopsendmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbtdiffdate As System.Windows.Forms.RadioButton
    Friend WithEvents pnlfilterdiffdate As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdatediff As System.Windows.Forms.TextBox
    Friend WithEvents cbocondition As System.Windows.Forms.ComboBox
    Friend WithEvents btnsearchdatediff As System.Windows.Forms.Button
    Friend WithEvents tsbresult As System.Windows.Forms.ToolStripLabel
    Friend WithEvents colrfineCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronemail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrint As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colsendmail As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colexpstatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Colsendmailstatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colmailresult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
