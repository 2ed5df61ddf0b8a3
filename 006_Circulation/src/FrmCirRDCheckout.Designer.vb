<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirRDCheckout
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.colstatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBorrowItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowduedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowduedatecheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowduetimecheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowperiodtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtduedate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcheckoutdate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbbarcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblres = New System.Windows.Forms.Label()
        Me.lblItemResult = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtitemstatus = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvBorrow)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Size = New System.Drawing.Size(619, 351)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(362, 20)
        Me.lblTitle.Text = "Check out"
        '
        'dgvBorrow
        '
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colstatus, Me.ColBorrowItemID, Me.ColBorrowBarcode, Me.ColBorrowCallNo, Me.ColBorrowTitle, Me.ColBorrowCheckoutdate, Me.ColBorrowduedate, Me.ColBorrowCirID, Me.colborrowduedatecheck, Me.colborrowduetimecheck, Me.colborrowperiodtype})
        Me.dgvBorrow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBorrow.Location = New System.Drawing.Point(2, 134)
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBorrow.Size = New System.Drawing.Size(615, 215)
        Me.dgvBorrow.TabIndex = 24
        '
        'colstatus
        '
        Me.colstatus.HeaderText = ""
        Me.colstatus.Name = "colstatus"
        Me.colstatus.Width = 30
        '
        'ColBorrowItemID
        '
        Me.ColBorrowItemID.HeaderText = "itemid"
        Me.ColBorrowItemID.Name = "ColBorrowItemID"
        Me.ColBorrowItemID.Visible = False
        Me.ColBorrowItemID.Width = 80
        '
        'ColBorrowBarcode
        '
        Me.ColBorrowBarcode.HeaderText = "บาร์โค้ด"
        Me.ColBorrowBarcode.Name = "ColBorrowBarcode"
        Me.ColBorrowBarcode.ReadOnly = True
        Me.ColBorrowBarcode.Width = 110
        '
        'ColBorrowCallNo
        '
        Me.ColBorrowCallNo.HeaderText = "เลขเรียก"
        Me.ColBorrowCallNo.Name = "ColBorrowCallNo"
        Me.ColBorrowCallNo.ReadOnly = True
        '
        'ColBorrowTitle
        '
        Me.ColBorrowTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBorrowTitle.HeaderText = "ชื่อเรื่อง"
        Me.ColBorrowTitle.MinimumWidth = 150
        Me.ColBorrowTitle.Name = "ColBorrowTitle"
        Me.ColBorrowTitle.ReadOnly = True
        '
        'ColBorrowCheckoutdate
        '
        Me.ColBorrowCheckoutdate.HeaderText = "วันยืม"
        Me.ColBorrowCheckoutdate.Name = "ColBorrowCheckoutdate"
        Me.ColBorrowCheckoutdate.ReadOnly = True
        '
        'ColBorrowduedate
        '
        Me.ColBorrowduedate.HeaderText = "กำหนดส่ง"
        Me.ColBorrowduedate.Name = "ColBorrowduedate"
        Me.ColBorrowduedate.ReadOnly = True
        '
        'ColBorrowCirID
        '
        Me.ColBorrowCirID.HeaderText = "CirID"
        Me.ColBorrowCirID.Name = "ColBorrowCirID"
        Me.ColBorrowCirID.Visible = False
        '
        'colborrowduedatecheck
        '
        Me.colborrowduedatecheck.HeaderText = "duedate"
        Me.colborrowduedatecheck.Name = "colborrowduedatecheck"
        Me.colborrowduedatecheck.Visible = False
        '
        'colborrowduetimecheck
        '
        Me.colborrowduetimecheck.HeaderText = "duetime"
        Me.colborrowduetimecheck.Name = "colborrowduetimecheck"
        Me.colborrowduetimecheck.Visible = False
        '
        'colborrowperiodtype
        '
        Me.colborrowperiodtype.HeaderText = "periodtype"
        Me.colborrowperiodtype.Name = "colborrowperiodtype"
        Me.colborrowperiodtype.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtitemstatus)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtduedate)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtcheckoutdate)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txttitle)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lbbarcode)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(2, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(615, 97)
        Me.Panel1.TabIndex = 25
        '
        'txtduedate
        '
        Me.txtduedate.Location = New System.Drawing.Point(326, 69)
        Me.txtduedate.Name = "txtduedate"
        Me.txtduedate.ReadOnly = True
        Me.txtduedate.Size = New System.Drawing.Size(204, 23)
        Me.txtduedate.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(260, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "กำหนดส่ง"
        '
        'txtcheckoutdate
        '
        Me.txtcheckoutdate.Location = New System.Drawing.Point(60, 69)
        Me.txtcheckoutdate.Name = "txtcheckoutdate"
        Me.txtcheckoutdate.ReadOnly = True
        Me.txtcheckoutdate.Size = New System.Drawing.Size(155, 23)
        Me.txtcheckoutdate.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "วันที่ยืม"
        '
        'txttitle
        '
        Me.txttitle.Location = New System.Drawing.Point(60, 41)
        Me.txttitle.MinimumSize = New System.Drawing.Size(322, 23)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.ReadOnly = True
        Me.txttitle.Size = New System.Drawing.Size(470, 23)
        Me.txttitle.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ชื่อเรื่อง"
        '
        'lbbarcode
        '
        Me.lbbarcode.Location = New System.Drawing.Point(60, 12)
        Me.lbbarcode.Name = "lbbarcode"
        Me.lbbarcode.ReadOnly = True
        Me.lbbarcode.Size = New System.Drawing.Size(155, 23)
        Me.lbbarcode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "บาร์โค้ด"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.lblres)
        Me.Panel2.Controls.Add(Me.lblItemResult)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtBarcode)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(615, 35)
        Me.Panel2.TabIndex = 15
        '
        'lblres
        '
        Me.lblres.ForeColor = System.Drawing.Color.Red
        Me.lblres.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblres.Location = New System.Drawing.Point(218, 4)
        Me.lblres.Name = "lblres"
        Me.lblres.Size = New System.Drawing.Size(387, 29)
        Me.lblres.TabIndex = 9
        Me.lblres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemResult
        '
        Me.lblItemResult.AutoSize = True
        Me.lblItemResult.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblItemResult.Location = New System.Drawing.Point(293, 12)
        Me.lblItemResult.Name = "lblItemResult"
        Me.lblItemResult.Size = New System.Drawing.Size(0, 16)
        Me.lblItemResult.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(7, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "บาร์โค้ด"
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(60, 6)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(155, 23)
        Me.txtBarcode.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(224, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "สถานะทรัพยากร"
        '
        'txtitemstatus
        '
        Me.txtitemstatus.Location = New System.Drawing.Point(326, 12)
        Me.txtitemstatus.Name = "txtitemstatus"
        Me.txtitemstatus.ReadOnly = True
        Me.txtitemstatus.Size = New System.Drawing.Size(204, 23)
        Me.txtitemstatus.TabIndex = 9
        '
        'FrmCirRDCheckout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 375)
        Me.MinimumSize = New System.Drawing.Size(628, 372)
        Me.Name = "FrmCirRDCheckout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check out"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbbarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtduedate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcheckoutdate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblres As System.Windows.Forms.Label
    Friend WithEvents lblItemResult As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents colstatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBorrowItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCirID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colborrowduedatecheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colborrowduetimecheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colborrowperiodtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtitemstatus As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
