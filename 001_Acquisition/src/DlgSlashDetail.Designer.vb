<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DlgSlashDetail
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbRecordSlash = New System.Windows.Forms.Label()
        Me.dgvSlashRecord = New System.Windows.Forms.DataGridView()
        Me.ColImgState = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Colacqrecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqreccode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrdernumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInvoiceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBGUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSlashRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1014, 487)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(757, 20)
        Me.lblTitle.Text = "รายละเอียดรายการจัดซื้อ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvSlashRecord, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1010, 483)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbRecordSlash)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1004, 29)
        Me.Panel1.TabIndex = 0
        '
        'lbRecordSlash
        '
        Me.lbRecordSlash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbRecordSlash.Location = New System.Drawing.Point(0, 0)
        Me.lbRecordSlash.Name = "lbRecordSlash"
        Me.lbRecordSlash.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbRecordSlash.Size = New System.Drawing.Size(1004, 29)
        Me.lbRecordSlash.TabIndex = 0
        Me.lbRecordSlash.Text = "Acqrecord 0 Records"
        Me.lbRecordSlash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvSlashRecord
        '
        Me.dgvSlashRecord.AllowUserToAddRows = False
        Me.dgvSlashRecord.AllowUserToDeleteRows = False
        Me.dgvSlashRecord.AllowUserToResizeRows = False
        Me.dgvSlashRecord.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSlashRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvSlashRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSlashRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColImgState, Me.Colacqrecid, Me.ColNo, Me.Colacqreccode, Me.ColName, Me.ColAuthor, Me.ColISN, Me.ColNetprice, Me.ColQuantity, Me.ColPublisher, Me.ColVendor, Me.ColOrdernumber, Me.ColInvoiceNumber, Me.ColBudgetUnit, Me.ColBGUnitID, Me.ColTypeID, Me.ColMessage})
        Me.dgvSlashRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSlashRecord.Location = New System.Drawing.Point(3, 48)
        Me.dgvSlashRecord.MultiSelect = False
        Me.dgvSlashRecord.Name = "dgvSlashRecord"
        Me.dgvSlashRecord.ReadOnly = True
        Me.dgvSlashRecord.RowHeadersVisible = False
        Me.dgvSlashRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSlashRecord.Size = New System.Drawing.Size(1004, 432)
        Me.dgvSlashRecord.TabIndex = 1
        '
        'ColImgState
        '
        Me.ColImgState.HeaderText = ""
        Me.ColImgState.MinimumWidth = 30
        Me.ColImgState.Name = "ColImgState"
        Me.ColImgState.ReadOnly = True
        Me.ColImgState.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColImgState.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColImgState.Width = 30
        '
        'Colacqrecid
        '
        Me.Colacqrecid.HeaderText = "ID"
        Me.Colacqrecid.Name = "Colacqrecid"
        Me.Colacqrecid.ReadOnly = True
        Me.Colacqrecid.Visible = False
        '
        'ColNo
        '
        Me.ColNo.HeaderText = " No"
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'Colacqreccode
        '
        Me.Colacqreccode.HeaderText = "ACQCODE"
        Me.Colacqreccode.Name = "Colacqreccode"
        Me.Colacqreccode.ReadOnly = True
        Me.Colacqreccode.Width = 90
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.HeaderText = "Name"
        Me.ColName.MinimumWidth = 100
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'ColAuthor
        '
        Me.ColAuthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAuthor.HeaderText = "Author"
        Me.ColAuthor.MinimumWidth = 100
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        Me.ColAuthor.Visible = False
        '
        'ColISN
        '
        Me.ColISN.HeaderText = "ISN"
        Me.ColISN.MinimumWidth = 100
        Me.ColISN.Name = "ColISN"
        Me.ColISN.ReadOnly = True
        '
        'ColNetprice
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNetprice.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColNetprice.HeaderText = "Net Price"
        Me.ColNetprice.MinimumWidth = 100
        Me.ColNetprice.Name = "ColNetprice"
        Me.ColNetprice.ReadOnly = True
        '
        'ColQuantity
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQuantity.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColQuantity.HeaderText = "Quantity"
        Me.ColQuantity.MinimumWidth = 60
        Me.ColQuantity.Name = "ColQuantity"
        Me.ColQuantity.ReadOnly = True
        Me.ColQuantity.Width = 60
        '
        'ColPublisher
        '
        Me.ColPublisher.HeaderText = "Publisher"
        Me.ColPublisher.MinimumWidth = 50
        Me.ColPublisher.Name = "ColPublisher"
        Me.ColPublisher.ReadOnly = True
        Me.ColPublisher.Visible = False
        '
        'ColVendor
        '
        Me.ColVendor.HeaderText = "Vendor"
        Me.ColVendor.MinimumWidth = 50
        Me.ColVendor.Name = "ColVendor"
        Me.ColVendor.ReadOnly = True
        Me.ColVendor.Visible = False
        '
        'ColOrdernumber
        '
        Me.ColOrdernumber.HeaderText = "Order Number"
        Me.ColOrdernumber.MinimumWidth = 50
        Me.ColOrdernumber.Name = "ColOrdernumber"
        Me.ColOrdernumber.ReadOnly = True
        '
        'ColInvoiceNumber
        '
        Me.ColInvoiceNumber.HeaderText = "Invoice Number"
        Me.ColInvoiceNumber.MinimumWidth = 50
        Me.ColInvoiceNumber.Name = "ColInvoiceNumber"
        Me.ColInvoiceNumber.ReadOnly = True
        '
        'ColBudgetUnit
        '
        Me.ColBudgetUnit.HeaderText = "Budget Unit"
        Me.ColBudgetUnit.MinimumWidth = 100
        Me.ColBudgetUnit.Name = "ColBudgetUnit"
        Me.ColBudgetUnit.ReadOnly = True
        '
        'ColBGUnitID
        '
        Me.ColBGUnitID.HeaderText = "BGUnitID"
        Me.ColBGUnitID.Name = "ColBGUnitID"
        Me.ColBGUnitID.ReadOnly = True
        Me.ColBGUnitID.Visible = False
        '
        'ColTypeID
        '
        Me.ColTypeID.HeaderText = "TypeID"
        Me.ColTypeID.Name = "ColTypeID"
        Me.ColTypeID.ReadOnly = True
        Me.ColTypeID.Visible = False
        '
        'ColMessage
        '
        Me.ColMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColMessage.HeaderText = "Message"
        Me.ColMessage.MinimumWidth = 50
        Me.ColMessage.Name = "ColMessage"
        Me.ColMessage.ReadOnly = True
        Me.ColMessage.Visible = False
        '
        'DlgSlashDetail
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1018, 511)
        Me.MaximizeBox = False
        Me.Name = "DlgSlashDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายละเอียดรายการจัดซื้อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSlashRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbRecordSlash As Label
    Friend WithEvents dgvSlashRecord As DataGridView
    Friend WithEvents ColImgState As DataGridViewImageColumn
    Friend WithEvents Colacqrecid As DataGridViewTextBoxColumn
    Friend WithEvents ColNo As DataGridViewTextBoxColumn
    Friend WithEvents Colacqreccode As DataGridViewTextBoxColumn
    Friend WithEvents ColName As DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As DataGridViewTextBoxColumn
    Friend WithEvents ColISN As DataGridViewTextBoxColumn
    Friend WithEvents ColNetprice As DataGridViewTextBoxColumn
    Friend WithEvents ColQuantity As DataGridViewTextBoxColumn
    Friend WithEvents ColPublisher As DataGridViewTextBoxColumn
    Friend WithEvents ColVendor As DataGridViewTextBoxColumn
    Friend WithEvents ColOrdernumber As DataGridViewTextBoxColumn
    Friend WithEvents ColInvoiceNumber As DataGridViewTextBoxColumn
    Friend WithEvents ColBudgetUnit As DataGridViewTextBoxColumn
    Friend WithEvents ColBGUnitID As DataGridViewTextBoxColumn
    Friend WithEvents ColTypeID As DataGridViewTextBoxColumn
    Friend WithEvents ColMessage As DataGridViewTextBoxColumn
End Class
