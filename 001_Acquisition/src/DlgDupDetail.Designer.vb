<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgDupDetail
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TCL = New System.Windows.Forms.TabControl()
        Me.FileRecord = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSHowDetailFile = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDetailFileRecord = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ACQRecord = New System.Windows.Forms.TabPage()
        Me.TLPRECORD = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSHowDetailACQ = New System.Windows.Forms.DataGridView()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDetailACQRecord = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqRecord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRecID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bib = New System.Windows.Forms.TabPage()
        Me.TLPBIB = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSHowDetailDB = New System.Windows.Forms.DataGridView()
        Me.ColMergeMaster = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btMergeMaster = New System.Windows.Forms.Button()
        Me.btNewBiB = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvDetailBibRecord = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvItemRecord = New System.Windows.Forms.DataGridView()
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.BtnWorksheet = New System.Windows.Forms.Button()
        Me.ColITEMID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBARCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCALLNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUNIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCOLLECTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLOCATION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColITEMSTATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TCL.SuspendLayout()
        Me.FileRecord.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvSHowDetailFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetailFileRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ACQRecord.SuspendLayout()
        Me.TLPRECORD.SuspendLayout()
        CType(Me.dgvSHowDetailACQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetailACQRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bib.SuspendLayout()
        Me.TLPBIB.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvSHowDetailDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvDetailBibRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1138, 680)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(874, 20)
        Me.lblTitle.Text = "รายละเอียดรายการทรัพยากรซ้ำ"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1134, 676)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TCL, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1134, 676)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TCL
        '
        Me.TCL.Controls.Add(Me.FileRecord)
        Me.TCL.Controls.Add(Me.ACQRecord)
        Me.TCL.Controls.Add(Me.Bib)
        Me.TCL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TCL.Location = New System.Drawing.Point(3, 3)
        Me.TCL.Name = "TCL"
        Me.TCL.SelectedIndex = 0
        Me.TCL.Size = New System.Drawing.Size(1128, 670)
        Me.TCL.TabIndex = 3
        '
        'FileRecord
        '
        Me.FileRecord.Controls.Add(Me.TableLayoutPanel2)
        Me.FileRecord.Location = New System.Drawing.Point(4, 25)
        Me.FileRecord.Name = "FileRecord"
        Me.FileRecord.Padding = New System.Windows.Forms.Padding(3)
        Me.FileRecord.Size = New System.Drawing.Size(1120, 641)
        Me.FileRecord.TabIndex = 2
        Me.FileRecord.Text = "File Record"
        Me.FileRecord.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgvSHowDetailFile, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvDetailFileRecord, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1114, 635)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'dgvSHowDetailFile
        '
        Me.dgvSHowDetailFile.AllowUserToAddRows = False
        Me.dgvSHowDetailFile.AllowUserToDeleteRows = False
        Me.dgvSHowDetailFile.AllowUserToResizeRows = False
        Me.dgvSHowDetailFile.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSHowDetailFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSHowDetailFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSHowDetailFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.dgvSHowDetailFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSHowDetailFile.Location = New System.Drawing.Point(337, 33)
        Me.dgvSHowDetailFile.MultiSelect = False
        Me.dgvSHowDetailFile.Name = "dgvSHowDetailFile"
        Me.dgvSHowDetailFile.ReadOnly = True
        Me.dgvSHowDetailFile.RowHeadersVisible = False
        Me.dgvSHowDetailFile.Size = New System.Drawing.Size(774, 599)
        Me.dgvSHowDetailFile.TabIndex = 2
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = ""
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = "รายละเอียด"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'dgvDetailFileRecord
        '
        Me.dgvDetailFileRecord.AllowUserToAddRows = False
        Me.dgvDetailFileRecord.AllowUserToDeleteRows = False
        Me.dgvDetailFileRecord.AllowUserToResizeRows = False
        Me.dgvDetailFileRecord.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailFileRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetailFileRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetailFileRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.dgvDetailFileRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetailFileRecord.Location = New System.Drawing.Point(3, 33)
        Me.dgvDetailFileRecord.MultiSelect = False
        Me.dgvDetailFileRecord.Name = "dgvDetailFileRecord"
        Me.dgvDetailFileRecord.ReadOnly = True
        Me.dgvDetailFileRecord.RowHeadersVisible = False
        Me.dgvDetailFileRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetailFileRecord.Size = New System.Drawing.Size(328, 599)
        Me.dgvDetailFileRecord.TabIndex = 1
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.HeaderText = "Record"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "RecID"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'ACQRecord
        '
        Me.ACQRecord.Controls.Add(Me.TLPRECORD)
        Me.ACQRecord.Location = New System.Drawing.Point(4, 25)
        Me.ACQRecord.Name = "ACQRecord"
        Me.ACQRecord.Padding = New System.Windows.Forms.Padding(3)
        Me.ACQRecord.Size = New System.Drawing.Size(373, 51)
        Me.ACQRecord.TabIndex = 0
        Me.ACQRecord.Text = "Acquisition Record"
        Me.ACQRecord.UseVisualStyleBackColor = True
        '
        'TLPRECORD
        '
        Me.TLPRECORD.ColumnCount = 2
        Me.TLPRECORD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TLPRECORD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TLPRECORD.Controls.Add(Me.dgvSHowDetailACQ, 1, 1)
        Me.TLPRECORD.Controls.Add(Me.dgvDetailACQRecord, 0, 1)
        Me.TLPRECORD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPRECORD.Location = New System.Drawing.Point(3, 3)
        Me.TLPRECORD.Name = "TLPRECORD"
        Me.TLPRECORD.RowCount = 2
        Me.TLPRECORD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPRECORD.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLPRECORD.Size = New System.Drawing.Size(367, 45)
        Me.TLPRECORD.TabIndex = 2
        '
        'dgvSHowDetailACQ
        '
        Me.dgvSHowDetailACQ.AllowUserToAddRows = False
        Me.dgvSHowDetailACQ.AllowUserToDeleteRows = False
        Me.dgvSHowDetailACQ.AllowUserToResizeRows = False
        Me.dgvSHowDetailACQ.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSHowDetailACQ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSHowDetailACQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSHowDetailACQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColName, Me.Coldetail})
        Me.dgvSHowDetailACQ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSHowDetailACQ.Location = New System.Drawing.Point(113, 33)
        Me.dgvSHowDetailACQ.Name = "dgvSHowDetailACQ"
        Me.dgvSHowDetailACQ.ReadOnly = True
        Me.dgvSHowDetailACQ.RowHeadersVisible = False
        Me.dgvSHowDetailACQ.Size = New System.Drawing.Size(251, 599)
        Me.dgvSHowDetailACQ.TabIndex = 2
        '
        'ColName
        '
        Me.ColName.HeaderText = ""
        Me.ColName.MinimumWidth = 100
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'Coldetail
        '
        Me.Coldetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Coldetail.HeaderText = "รายละเอียด"
        Me.Coldetail.Name = "Coldetail"
        Me.Coldetail.ReadOnly = True
        '
        'dgvDetailACQRecord
        '
        Me.dgvDetailACQRecord.AllowUserToAddRows = False
        Me.dgvDetailACQRecord.AllowUserToDeleteRows = False
        Me.dgvDetailACQRecord.AllowUserToResizeRows = False
        Me.dgvDetailACQRecord.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailACQRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDetailACQRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetailACQRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColAcqRecord, Me.ColRecID})
        Me.dgvDetailACQRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetailACQRecord.Location = New System.Drawing.Point(3, 33)
        Me.dgvDetailACQRecord.Name = "dgvDetailACQRecord"
        Me.dgvDetailACQRecord.ReadOnly = True
        Me.dgvDetailACQRecord.RowHeadersVisible = False
        Me.dgvDetailACQRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetailACQRecord.Size = New System.Drawing.Size(104, 599)
        Me.dgvDetailACQRecord.TabIndex = 1
        '
        'ColNo
        '
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 50
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 50
        '
        'ColAcqRecord
        '
        Me.ColAcqRecord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAcqRecord.HeaderText = "Record"
        Me.ColAcqRecord.Name = "ColAcqRecord"
        Me.ColAcqRecord.ReadOnly = True
        '
        'ColRecID
        '
        Me.ColRecID.HeaderText = "RecID"
        Me.ColRecID.Name = "ColRecID"
        Me.ColRecID.ReadOnly = True
        Me.ColRecID.Visible = False
        '
        'Bib
        '
        Me.Bib.Controls.Add(Me.TLPBIB)
        Me.Bib.Location = New System.Drawing.Point(4, 25)
        Me.Bib.Name = "Bib"
        Me.Bib.Padding = New System.Windows.Forms.Padding(3)
        Me.Bib.Size = New System.Drawing.Size(1120, 641)
        Me.Bib.TabIndex = 1
        Me.Bib.Text = "Bibliographic"
        Me.Bib.UseVisualStyleBackColor = True
        '
        'TLPBIB
        '
        Me.TLPBIB.ColumnCount = 2
        Me.TLPBIB.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.99209!))
        Me.TLPBIB.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.00791!))
        Me.TLPBIB.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TLPBIB.Controls.Add(Me.TableLayoutPanel4, 1, 1)
        Me.TLPBIB.Controls.Add(Me.lbTitle, 0, 0)
        Me.TLPBIB.Controls.Add(Me.BtnWorksheet, 1, 0)
        Me.TLPBIB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPBIB.Location = New System.Drawing.Point(3, 3)
        Me.TLPBIB.Name = "TLPBIB"
        Me.TLPBIB.RowCount = 2
        Me.TLPBIB.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TLPBIB.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLPBIB.Size = New System.Drawing.Size(1114, 635)
        Me.TLPBIB.TabIndex = 3
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgvSHowDetailDB, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btMergeMaster, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btNewBiB, 2, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(305, 599)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'dgvSHowDetailDB
        '
        Me.dgvSHowDetailDB.AllowUserToAddRows = False
        Me.dgvSHowDetailDB.AllowUserToDeleteRows = False
        Me.dgvSHowDetailDB.AllowUserToResizeRows = False
        Me.dgvSHowDetailDB.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSHowDetailDB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSHowDetailDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSHowDetailDB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMergeMaster, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.TableLayoutPanel3.SetColumnSpan(Me.dgvSHowDetailDB, 3)
        Me.dgvSHowDetailDB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSHowDetailDB.Location = New System.Drawing.Point(3, 3)
        Me.dgvSHowDetailDB.Name = "dgvSHowDetailDB"
        Me.dgvSHowDetailDB.ReadOnly = True
        Me.dgvSHowDetailDB.RowHeadersVisible = False
        Me.dgvSHowDetailDB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSHowDetailDB.Size = New System.Drawing.Size(299, 558)
        Me.dgvSHowDetailDB.TabIndex = 1
        '
        'ColMergeMaster
        '
        Me.ColMergeMaster.HeaderText = "Merge Master"
        Me.ColMergeMaster.MinimumWidth = 60
        Me.ColMergeMaster.Name = "ColMergeMaster"
        Me.ColMergeMaster.ReadOnly = True
        Me.ColMergeMaster.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMergeMaster.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColMergeMaster.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Record"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "RecID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'btMergeMaster
        '
        Me.btMergeMaster.AutoSize = True
        Me.btMergeMaster.Location = New System.Drawing.Point(3, 567)
        Me.btMergeMaster.Name = "btMergeMaster"
        Me.btMergeMaster.Size = New System.Drawing.Size(97, 26)
        Me.btMergeMaster.TabIndex = 2
        Me.btMergeMaster.Text = "Merge Master"
        Me.btMergeMaster.UseVisualStyleBackColor = True
        '
        'btNewBiB
        '
        Me.btNewBiB.AutoSize = True
        Me.btNewBiB.Location = New System.Drawing.Point(185, 567)
        Me.btNewBiB.Name = "btNewBiB"
        Me.btNewBiB.Size = New System.Drawing.Size(117, 26)
        Me.btNewBiB.TabIndex = 2
        Me.btNewBiB.Text = "New Bibliographic"
        Me.btNewBiB.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dgvDetailBibRecord, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.dgvItemRecord, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(314, 43)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.81481!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.18518!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(797, 599)
        Me.TableLayoutPanel4.TabIndex = 6
        '
        'dgvDetailBibRecord
        '
        Me.dgvDetailBibRecord.AllowUserToAddRows = False
        Me.dgvDetailBibRecord.AllowUserToDeleteRows = False
        Me.dgvDetailBibRecord.AllowUserToResizeRows = False
        Me.dgvDetailBibRecord.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailBibRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDetailBibRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetailBibRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.dgvDetailBibRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetailBibRecord.Location = New System.Drawing.Point(3, 3)
        Me.dgvDetailBibRecord.Name = "dgvDetailBibRecord"
        Me.dgvDetailBibRecord.ReadOnly = True
        Me.dgvDetailBibRecord.RowHeadersVisible = False
        Me.dgvDetailBibRecord.Size = New System.Drawing.Size(791, 379)
        Me.dgvDetailBibRecord.TabIndex = 3
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "รายละเอียด"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'dgvItemRecord
        '
        Me.dgvItemRecord.AllowUserToAddRows = False
        Me.dgvItemRecord.AllowUserToDeleteRows = False
        Me.dgvItemRecord.AllowUserToResizeRows = False
        Me.dgvItemRecord.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvItemRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColITEMID, Me.ColBARCODE, Me.ColCALLNO, Me.ColUNIT, Me.ColCopy, Me.ColCOLLECTION, Me.ColLOCATION, Me.ColITEMSTATUS})
        Me.dgvItemRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemRecord.Location = New System.Drawing.Point(3, 393)
        Me.dgvItemRecord.Name = "dgvItemRecord"
        Me.dgvItemRecord.ReadOnly = True
        Me.dgvItemRecord.RowHeadersVisible = False
        Me.dgvItemRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemRecord.Size = New System.Drawing.Size(791, 203)
        Me.dgvItemRecord.TabIndex = 4
        '
        'lbTitle
        '
        Me.lbTitle.AutoSize = True
        Me.lbTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTitle.ForeColor = System.Drawing.Color.Firebrick
        Me.lbTitle.Location = New System.Drawing.Point(3, 0)
        Me.lbTitle.Name = "lbTitle"
        Me.lbTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbTitle.Size = New System.Drawing.Size(305, 40)
        Me.lbTitle.TabIndex = 7
        Me.lbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnWorksheet
        '
        Me.BtnWorksheet.BackgroundImage = My.Resources.Resources.Bibliographic32
        Me.BtnWorksheet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnWorksheet.FlatAppearance.BorderSize = 0
        Me.BtnWorksheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnWorksheet.Location = New System.Drawing.Point(314, 3)
        Me.BtnWorksheet.Name = "BtnWorksheet"
        Me.BtnWorksheet.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtnWorksheet.Size = New System.Drawing.Size(34, 34)
        Me.BtnWorksheet.TabIndex = 4
        Me.BtnWorksheet.Tag = "Worksheet"
        Me.BtnWorksheet.UseVisualStyleBackColor = True
        '
        'ColITEMID
        '
        Me.ColITEMID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColITEMID.HeaderText = "ItemID"
        Me.ColITEMID.MinimumWidth = 75
        Me.ColITEMID.Name = "ColITEMID"
        Me.ColITEMID.ReadOnly = True
        Me.ColITEMID.Width = 75
        '
        'ColBARCODE
        '
        Me.ColBARCODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColBARCODE.HeaderText = "BARCODE"
        Me.ColBARCODE.MinimumWidth = 50
        Me.ColBARCODE.Name = "ColBARCODE"
        Me.ColBARCODE.ReadOnly = True
        '
        'ColCALLNO
        '
        Me.ColCALLNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCALLNO.HeaderText = "CALLNO"
        Me.ColCALLNO.MinimumWidth = 50
        Me.ColCALLNO.Name = "ColCALLNO"
        Me.ColCALLNO.ReadOnly = True
        '
        'ColUNIT
        '
        Me.ColUNIT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColUNIT.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColUNIT.HeaderText = "UNIT"
        Me.ColUNIT.MinimumWidth = 40
        Me.ColUNIT.Name = "ColUNIT"
        Me.ColUNIT.ReadOnly = True
        Me.ColUNIT.Width = 40
        '
        'ColCopy
        '
        Me.ColCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCopy.HeaderText = "Copy"
        Me.ColCopy.MinimumWidth = 40
        Me.ColCopy.Name = "ColCopy"
        Me.ColCopy.ReadOnly = True
        Me.ColCopy.Width = 40
        '
        'ColCOLLECTION
        '
        Me.ColCOLLECTION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCOLLECTION.HeaderText = "คอลเลคชั่น"
        Me.ColCOLLECTION.MinimumWidth = 50
        Me.ColCOLLECTION.Name = "ColCOLLECTION"
        Me.ColCOLLECTION.ReadOnly = True
        '
        'ColLOCATION
        '
        Me.ColLOCATION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColLOCATION.HeaderText = "LOCATION"
        Me.ColLOCATION.MinimumWidth = 50
        Me.ColLOCATION.Name = "ColLOCATION"
        Me.ColLOCATION.ReadOnly = True
        '
        'ColITEMSTATUS
        '
        Me.ColITEMSTATUS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColITEMSTATUS.HeaderText = "สถานะ"
        Me.ColITEMSTATUS.MinimumWidth = 50
        Me.ColITEMSTATUS.Name = "ColITEMSTATUS"
        Me.ColITEMSTATUS.ReadOnly = True
        '
        'DlgDupDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1142, 704)
        Me.Name = "DlgDupDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายละเอียดรายการทรัพยากรซ้ำ"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TCL.ResumeLayout(False)
        Me.FileRecord.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvSHowDetailFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetailFileRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ACQRecord.ResumeLayout(False)
        Me.TLPRECORD.ResumeLayout(False)
        CType(Me.dgvSHowDetailACQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetailACQRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bib.ResumeLayout(False)
        Me.TLPBIB.ResumeLayout(False)
        Me.TLPBIB.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgvSHowDetailDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dgvDetailBibRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvDetailACQRecord As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqRecord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRecID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSHowDetailACQ As System.Windows.Forms.DataGridView
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TCL As System.Windows.Forms.TabControl
    Friend WithEvents ACQRecord As System.Windows.Forms.TabPage
    Friend WithEvents TLPRECORD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Bib As System.Windows.Forms.TabPage
    Friend WithEvents TLPBIB As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvSHowDetailDB As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDetailBibRecord As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileRecord As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvSHowDetailFile As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDetailFileRecord As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnWorksheet As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColMergeMaster As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btMergeMaster As System.Windows.Forms.Button
    Friend WithEvents btNewBiB As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvItemRecord As System.Windows.Forms.DataGridView
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents ColITEMID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBARCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCALLNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUNIT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCopy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCOLLECTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLOCATION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColITEMSTATUS As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
