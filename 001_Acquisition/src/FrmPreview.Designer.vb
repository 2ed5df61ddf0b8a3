<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPreview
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNetPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIsRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CkbAll = New System.Windows.Forms.CheckBox()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.CkbAll)
        Me.pnlBackground.Controls.Add(Me.dgvResource)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(491, 20)
        Me.lblTitle.Text = "FrmPreview"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(736, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 385)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(736, 51)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "** คือ มีชื่อเรื่องซ้ำในไฟล์ "
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(447, 16)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(221, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "ยืนยันการนำรายการไปขออนุมัติสั่งซื้อ"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(674, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 28)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "ปิด"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToDeleteRows = False
        Me.dgvResource.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvResource.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNo, Me.ColTitle, Me.ColAuthor, Me.ColISN, Me.ColEdition, Me.ColYear, Me.ColUnit, Me.ColQuantity, Me.ColPrice, Me.ColNetPrice, Me.ColPublisher, Me.ColRepeat, Me.ColIsRepeat})
        Me.dgvResource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResource.Location = New System.Drawing.Point(0, 25)
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.ReadOnly = True
        Me.dgvResource.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvResource.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResource.Size = New System.Drawing.Size(736, 360)
        Me.dgvResource.TabIndex = 14
        '
        'ColCheck
        '
        Me.ColCheck.Frozen = True
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.MinimumWidth = 30
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColNo.HeaderText = "No."
        Me.ColNo.MinimumWidth = 40
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 40
        '
        'ColTitle
        '
        Me.ColTitle.HeaderText = "Title"
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        Me.ColTitle.Width = 58
        '
        'ColAuthor
        '
        Me.ColAuthor.HeaderText = "Author"
        Me.ColAuthor.Name = "ColAuthor"
        Me.ColAuthor.ReadOnly = True
        Me.ColAuthor.Width = 71
        '
        'ColISN
        '
        Me.ColISN.HeaderText = "ISN"
        Me.ColISN.Name = "ColISN"
        Me.ColISN.ReadOnly = True
        Me.ColISN.Width = 53
        '
        'ColEdition
        '
        Me.ColEdition.HeaderText = "Edition"
        Me.ColEdition.Name = "ColEdition"
        Me.ColEdition.ReadOnly = True
        Me.ColEdition.Width = 71
        '
        'ColYear
        '
        Me.ColYear.HeaderText = "Year"
        Me.ColYear.Name = "ColYear"
        Me.ColYear.ReadOnly = True
        Me.ColYear.Width = 59
        '
        'ColUnit
        '
        Me.ColUnit.HeaderText = "Unit"
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        Me.ColUnit.Width = 55
        '
        'ColQuantity
        '
        Me.ColQuantity.HeaderText = "Quantity"
        Me.ColQuantity.Name = "ColQuantity"
        Me.ColQuantity.ReadOnly = True
        Me.ColQuantity.Width = 80
        '
        'ColPrice
        '
        Me.ColPrice.HeaderText = "Price"
        Me.ColPrice.Name = "ColPrice"
        Me.ColPrice.ReadOnly = True
        Me.ColPrice.Width = 61
        '
        'ColNetPrice
        '
        Me.ColNetPrice.HeaderText = "Net Price"
        Me.ColNetPrice.Name = "ColNetPrice"
        Me.ColNetPrice.ReadOnly = True
        Me.ColNetPrice.Width = 84
        '
        'ColPublisher
        '
        Me.ColPublisher.HeaderText = "Publisher"
        Me.ColPublisher.Name = "ColPublisher"
        Me.ColPublisher.ReadOnly = True
        Me.ColPublisher.Width = 85
        '
        'ColRepeat
        '
        Me.ColRepeat.HeaderText = "ผลการตรวจซ้ำ"
        Me.ColRepeat.Name = "ColRepeat"
        Me.ColRepeat.ReadOnly = True
        Me.ColRepeat.Width = 111
        '
        'ColIsRepeat
        '
        Me.ColIsRepeat.HeaderText = "IsRepeat"
        Me.ColIsRepeat.Name = "ColIsRepeat"
        Me.ColIsRepeat.ReadOnly = True
        Me.ColIsRepeat.Width = 83
        '
        'CkbAll
        '
        Me.CkbAll.AutoSize = True
        Me.CkbAll.Location = New System.Drawing.Point(9, 31)
        Me.CkbAll.Name = "CkbAll"
        Me.CkbAll.Size = New System.Drawing.Size(15, 14)
        Me.CkbAll.TabIndex = 15
        Me.CkbAll.UseVisualStyleBackColor = True
        '
        'FrmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmPreview"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNetPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIsRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CkbAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
