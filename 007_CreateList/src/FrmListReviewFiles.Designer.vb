<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListReviewFiles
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListReviewFiles))
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgvRvf = New System.Windows.Forms.DataGridView
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tscType = New System.Windows.Forms.ToolStripComboBox
        Me.tstRvfSearch = New System.Windows.Forms.ToolStripTextBox
        Me.tsbRvfSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRvfNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRvfName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRvftypename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRvfCreator = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRvfDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRvfTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRvfUpd = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColRvfDel = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColRvfID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRvftypeID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(495, 20)
        Me.lblTitle.Text = "Review File List"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgvRvf)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(732, 432)
        Me.Panel2.TabIndex = 2
        '
        'dgvRvf
        '
        Me.dgvRvf.AllowUserToAddRows = False
        Me.dgvRvf.AllowUserToDeleteRows = False
        Me.dgvRvf.AllowUserToResizeColumns = False
        Me.dgvRvf.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRvf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRvf.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRvf.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRvf.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRvf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRvf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRvfNo, Me.ColRvfName, Me.colRvftypename, Me.colRvfCreator, Me.ColRvfDate, Me.ColRvfTotal, Me.ColRvfUpd, Me.ColRvfDel, Me.ColRvfID, Me.colRvftypeID})
        Me.dgvRvf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRvf.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRvf.Location = New System.Drawing.Point(0, 26)
        Me.dgvRvf.Name = "dgvRvf"
        Me.dgvRvf.RowHeadersVisible = False
        Me.dgvRvf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRvf.Size = New System.Drawing.Size(730, 404)
        Me.dgvRvf.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tscType, Me.tstRvfSearch, Me.tsbRvfSearch, Me.ToolStripSeparator1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(1)
        Me.ToolStrip2.Size = New System.Drawing.Size(730, 26)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(79, 21)
        Me.ToolStripLabel2.Text = "Review file :"
        '
        'tscType
        '
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscType.Name = "tscType"
        Me.tscType.Size = New System.Drawing.Size(120, 24)
        '
        'tstRvfSearch
        '
        Me.tstRvfSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstRvfSearch.Name = "tstRvfSearch"
        Me.tstRvfSearch.Size = New System.Drawing.Size(180, 24)
        '
        'tsbRvfSearch
        '
        Me.tsbRvfSearch.Image = My.Resources.Resources.Search24
        Me.tsbRvfSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRvfSearch.Name = "tsbRvfSearch"
        Me.tsbRvfSearch.Size = New System.Drawing.Size(58, 21)
        Me.tsbRvfSearch.Text = "ค้นหา"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 24)
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.HeaderText = "ชื่อ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "วันที่"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "จำนวน"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = CType(resources.GetObject("DataGridViewCellStyle11.NullValue"), Object)
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = CType(resources.GetObject("DataGridViewCellStyle12.NullValue"), Object)
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn2.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 30
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "RvfID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'ColRvfNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfNo.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColRvfNo.HeaderText = "No."
        Me.ColRvfNo.Name = "ColRvfNo"
        Me.ColRvfNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColRvfNo.Width = 40
        '
        'ColRvfName
        '
        Me.ColRvfName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColRvfName.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColRvfName.HeaderText = "ชื่อ"
        Me.ColRvfName.Name = "ColRvfName"
        '
        'colRvftypename
        '
        Me.colRvftypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRvftypename.FillWeight = 30.0!
        Me.colRvftypename.HeaderText = "ประเภท"
        Me.colRvftypename.Name = "colRvftypename"
        '
        'colRvfCreator
        '
        Me.colRvfCreator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRvfCreator.FillWeight = 30.0!
        Me.colRvfCreator.HeaderText = "ผู้สร้าง"
        Me.colRvfCreator.Name = "colRvfCreator"
        '
        'ColRvfDate
        '
        Me.ColRvfDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRvfDate.FillWeight = 30.0!
        Me.ColRvfDate.HeaderText = "วันที่"
        Me.ColRvfDate.Name = "ColRvfDate"
        '
        'ColRvfTotal
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRvfTotal.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColRvfTotal.HeaderText = "จำนวน"
        Me.ColRvfTotal.Name = "ColRvfTotal"
        Me.ColRvfTotal.Width = 60
        '
        'ColRvfUpd
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = CType(resources.GetObject("DataGridViewCellStyle6.NullValue"), Object)
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        Me.ColRvfUpd.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColRvfUpd.HeaderText = ""
        Me.ColRvfUpd.Image = My.Resources.Resources.GridEdit16
        Me.ColRvfUpd.Name = "ColRvfUpd"
        Me.ColRvfUpd.Width = 30
        '
        'ColRvfDel
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = CType(resources.GetObject("DataGridViewCellStyle7.NullValue"), Object)
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(2)
        Me.ColRvfDel.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColRvfDel.HeaderText = ""
        Me.ColRvfDel.Image = My.Resources.Resources.GridDelete16
        Me.ColRvfDel.Name = "ColRvfDel"
        Me.ColRvfDel.Width = 30
        '
        'ColRvfID
        '
        Me.ColRvfID.HeaderText = "RvfID"
        Me.ColRvfID.Name = "ColRvfID"
        Me.ColRvfID.Visible = False
        '
        'colRvftypeID
        '
        Me.colRvftypeID.HeaderText = "type"
        Me.colRvftypeID.Name = "colRvftypeID"
        Me.colRvftypeID.Visible = False
        '
        'FrmListReviewFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmListReviewFiles"
        Me.Text = "Review File List"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvRvf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvRvf As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstRvfSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbRvfSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ColRvfNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvftypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvfCreator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRvfUpd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRvfDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRvfID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRvftypeID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
