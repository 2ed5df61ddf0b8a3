<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirJustreturn
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Me.dgvItemHold = New System.Windows.Forms.DataGridView()
        Me.colItemHoldCheckbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colItemHoldOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcollectionid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemstatusid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtItemClass = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcallno = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.btnType = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvItemHold)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(851, 443)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(594, 20)
        Me.lblTitle.Text = "รายการทรัพยากรที่ผู้จองไม่มารับ รอขึ้นชั้น"
        '
        'dgvItemHold
        '
        Me.dgvItemHold.AllowUserToAddRows = False
        Me.dgvItemHold.AllowUserToDeleteRows = False
        Me.dgvItemHold.AllowUserToResizeRows = False
        Me.dgvItemHold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItemHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemHoldCheckbox, Me.colItemHoldOrder, Me.colbarcode, Me.colcallno, Me.coltitle, Me.colitemclass, Me.colstatus, Me.Colflag, Me.colnote, Me.colitemclassid, Me.colcollectionid, Me.colitemstatusid, Me.colbibid, Me.colitemid})
        Me.dgvItemHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemHold.Location = New System.Drawing.Point(2, 122)
        Me.dgvItemHold.MultiSelect = False
        Me.dgvItemHold.Name = "dgvItemHold"
        Me.dgvItemHold.RowHeadersVisible = False
        Me.dgvItemHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemHold.Size = New System.Drawing.Size(847, 319)
        Me.dgvItemHold.TabIndex = 6
        '
        'colItemHoldCheckbox
        '
        Me.colItemHoldCheckbox.FalseValue = "False"
        Me.colItemHoldCheckbox.HeaderText = ""
        Me.colItemHoldCheckbox.Name = "colItemHoldCheckbox"
        Me.colItemHoldCheckbox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemHoldCheckbox.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colItemHoldCheckbox.TrueValue = "True"
        Me.colItemHoldCheckbox.Visible = False
        Me.colItemHoldCheckbox.Width = 30
        '
        'colItemHoldOrder
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemHoldOrder.DefaultCellStyle = DataGridViewCellStyle2
        Me.colItemHoldOrder.HeaderText = "ลำดับ"
        Me.colItemHoldOrder.Name = "colItemHoldOrder"
        Me.colItemHoldOrder.ReadOnly = True
        Me.colItemHoldOrder.Width = 50
        '
        'colbarcode
        '
        Me.colbarcode.HeaderText = "บาร์โค้ด"
        Me.colbarcode.Name = "colbarcode"
        Me.colbarcode.ReadOnly = True
        '
        'colcallno
        '
        Me.colcallno.HeaderText = "เลขเรียก"
        Me.colcallno.Name = "colcallno"
        Me.colcallno.ReadOnly = True
        Me.colcallno.Width = 150
        '
        'coltitle
        '
        Me.coltitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.coltitle.HeaderText = "ชื่อเรื่อง"
        Me.coltitle.Name = "coltitle"
        Me.coltitle.ReadOnly = True
        '
        'colitemclass
        '
        Me.colitemclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colitemclass.HeaderText = "ประเภททรัพยากร"
        Me.colitemclass.Name = "colitemclass"
        Me.colitemclass.ReadOnly = True
        '
        'colstatus
        '
        Me.colstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colstatus.HeaderText = "สถานะ"
        Me.colstatus.Name = "colstatus"
        Me.colstatus.ReadOnly = True
        '
        'Colflag
        '
        Me.Colflag.HeaderText = "flag"
        Me.Colflag.Name = "Colflag"
        Me.Colflag.ReadOnly = True
        Me.Colflag.Visible = False
        '
        'colnote
        '
        Me.colnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colnote.HeaderText = ""
        Me.colnote.Name = "colnote"
        '
        'colitemclassid
        '
        Me.colitemclassid.HeaderText = "itemclassid"
        Me.colitemclassid.Name = "colitemclassid"
        Me.colitemclassid.ReadOnly = True
        Me.colitemclassid.Visible = False
        '
        'colcollectionid
        '
        Me.colcollectionid.HeaderText = "collectionid"
        Me.colcollectionid.Name = "colcollectionid"
        Me.colcollectionid.ReadOnly = True
        Me.colcollectionid.Visible = False
        '
        'colitemstatusid
        '
        Me.colitemstatusid.HeaderText = "itemstatusid"
        Me.colitemstatusid.Name = "colitemstatusid"
        Me.colitemstatusid.ReadOnly = True
        Me.colitemstatusid.Visible = False
        '
        'colbibid
        '
        Me.colbibid.HeaderText = "bibid"
        Me.colbibid.Name = "colbibid"
        Me.colbibid.ReadOnly = True
        Me.colbibid.Visible = False
        '
        'colitemid
        '
        Me.colitemid.HeaderText = "itemid"
        Me.colitemid.Name = "colitemid"
        Me.colitemid.ReadOnly = True
        Me.colitemid.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(847, 120)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ระบุบาร์โค้ดทรัพยากรที่ต้องการขึ้นชั้น"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcallno, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtItemClass, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnType, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(841, 98)
        Me.TableLayoutPanel1.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 34)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "บาร์โค้ด"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemName
        '
        Me.txtItemName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemName.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtItemName, 4)
        Me.txtItemName.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtItemName.Location = New System.Drawing.Point(63, 37)
        Me.txtItemName.MaxLength = 12
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(456, 23)
        Me.txtItemName.TabIndex = 39
        '
        'txtBarcode
        '
        Me.txtBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBarcode, 2)
        Me.txtBarcode.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtBarcode.Location = New System.Drawing.Point(63, 8)
        Me.txtBarcode.MaxLength = 20
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(154, 23)
        Me.txtBarcode.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(3, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 29)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "ชื่อเรื่อง"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemClass
        '
        Me.txtItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemClass.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemClass.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtItemClass.Location = New System.Drawing.Point(330, 66)
        Me.txtItemClass.MaxLength = 12
        Me.txtItemClass.Name = "txtItemClass"
        Me.txtItemClass.Size = New System.Drawing.Size(189, 23)
        Me.txtItemClass.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(223, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 29)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "ประเภททรัพยากร"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 29)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "เลขเรียก"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcallno
        '
        Me.txtcallno.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcallno, 2)
        Me.txtcallno.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtcallno.Location = New System.Drawing.Point(63, 66)
        Me.txtcallno.MaxLength = 20
        Me.txtcallno.Name = "txtcallno"
        Me.txtcallno.Size = New System.Drawing.Size(154, 23)
        Me.txtcallno.TabIndex = 73
        '
        'btnClear
        '
        Me.btnClear.Image = My.Resources.Resources.FormClear20
        Me.btnClear.Location = New System.Drawing.Point(223, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(26, 26)
        Me.btnClear.TabIndex = 74
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblstatus)
        Me.GroupBox2.Location = New System.Drawing.Point(525, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox2, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(313, 87)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 15.75!)
        Me.lblstatus.ForeColor = System.Drawing.Color.Blue
        Me.lblstatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblstatus.Location = New System.Drawing.Point(6, 19)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(301, 65)
        Me.lblstatus.TabIndex = 0
        '
        'btnType
        '
        Me.btnType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnType.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnType.Location = New System.Drawing.Point(330, 3)
        Me.btnType.Name = "btnType"
        Me.btnType.Size = New System.Drawing.Size(189, 28)
        Me.btnType.TabIndex = 79
        Me.btnType.Text = "Hold"
        Me.btnType.UseVisualStyleBackColor = True
        '
        'FrmCirJustreturn
        '
        Me.ClientSize = New System.Drawing.Size(855, 467)
        Me.Name = "FrmCirJustreturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "รายการทรัพยากรที่ผู้จองไม่มารับ รอขึ้นชั้น"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvItemHold As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtItemClass As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcallno As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents colItemHoldCheckbox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemHoldOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcollectionid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemstatusid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnType As System.Windows.Forms.Button
End Class
