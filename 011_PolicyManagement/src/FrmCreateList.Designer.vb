<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateList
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateList))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscType = New System.Windows.Forms.ToolStripComboBox()
        Me.tscStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.dgvCreateList = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDisp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOperator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFieldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvCreateList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvCreateList)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Size = New System.Drawing.Size(828, 470)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(587, 20)
        Me.lblTitle.Text = "Create list"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscType, Me.tscStatus, Me.ToolStripLabel2})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 2)
        Me.ToolStrip1.Size = New System.Drawing.Size(824, 30)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(49, 21)
        Me.ToolStripLabel1.Text = "ประเภท"
        '
        'tscType
        '
        Me.tscType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscType.Name = "tscType"
        Me.tscType.Size = New System.Drawing.Size(200, 24)
        '
        'tscStatus
        '
        Me.tscStatus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscStatus.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscStatus.Items.AddRange(New Object() {"[ทั้งหมด]", "ใช้งาน", "ไม่ใช้งาน"})
        Me.tscStatus.Name = "tscStatus"
        Me.tscStatus.Size = New System.Drawing.Size(100, 24)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(44, 21)
        Me.ToolStripLabel2.Text = "สถานะ"
        '
        'dgvCreateList
        '
        Me.dgvCreateList.AllowUserToAddRows = False
        Me.dgvCreateList.AllowUserToDeleteRows = False
        Me.dgvCreateList.AllowUserToResizeColumns = False
        Me.dgvCreateList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCreateList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCreateList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCreateList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCreateList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreateList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDisp, Me.ColDesc, Me.ColOperator, Me.ColStatus, Me.ColEdit, Me.ColFieldID})
        Me.dgvCreateList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCreateList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCreateList.Location = New System.Drawing.Point(2, 32)
        Me.dgvCreateList.Name = "dgvCreateList"
        Me.dgvCreateList.RowHeadersVisible = False
        Me.dgvCreateList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCreateList.Size = New System.Drawing.Size(824, 436)
        Me.dgvCreateList.TabIndex = 1
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = resources.GetObject("DataGridViewCellStyle4.NullValue")
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit24x24
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ToolTipText = "แก้ไข"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'ColDisp
        '
        Me.ColDisp.HeaderText = "ชื่อคอลัมม์"
        Me.ColDisp.Name = "ColDisp"
        Me.ColDisp.Width = 220
        '
        'ColDesc
        '
        Me.ColDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDesc.HeaderText = "คำอธิบาย"
        Me.ColDesc.Name = "ColDesc"
        '
        'ColOperator
        '
        Me.ColOperator.HeaderText = "ตัวดำเนินการที่สามารถใช้ได้"
        Me.ColOperator.Name = "ColOperator"
        Me.ColOperator.Width = 265
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "สถานะ"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.Width = 60
        '
        'ColEdit
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = resources.GetObject("DataGridViewCellStyle3.NullValue")
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.Image = My.Resources.Resources.GridEdit
        Me.ColEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ToolTipText = "แก้ไข"
        Me.ColEdit.Width = 30
        '
        'ColFieldID
        '
        Me.ColFieldID.HeaderText = "FieldID"
        Me.ColFieldID.Name = "ColFieldID"
        Me.ColFieldID.Visible = False
        '
        'FrmCreateList
        '
        Me.ClientSize = New System.Drawing.Size(832, 494)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmCreateList"
        Me.Text = "Create list"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvCreateList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents dgvCreateList As System.Windows.Forms.DataGridView
    Friend WithEvents tscStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDisp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOperator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFieldID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
