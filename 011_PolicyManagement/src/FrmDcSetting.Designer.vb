<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDCSetting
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDCSetting))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvElement = New System.Windows.Forms.DataGridView()
        Me.ColEName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvField = New System.Windows.Forms.DataGridView()
        Me.ColFTagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvElement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(479, 20)
        Me.lblTitle.Text = "ตั้งค่า Dublin core metadata"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvElement)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvField)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(732, 432)
        Me.SplitContainer1.SplitterDistance = 442
        Me.SplitContainer1.TabIndex = 0
        '
        'dgvElement
        '
        Me.dgvElement.AllowUserToAddRows = False
        Me.dgvElement.AllowUserToDeleteRows = False
        Me.dgvElement.AllowUserToResizeColumns = False
        Me.dgvElement.AllowUserToResizeRows = False
        Me.dgvElement.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvElement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvElement.ColumnHeadersVisible = False
        Me.dgvElement.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEName, Me.ColEID})
        Me.dgvElement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvElement.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvElement.GridColor = System.Drawing.SystemColors.Window
        Me.dgvElement.Location = New System.Drawing.Point(0, 24)
        Me.dgvElement.MultiSelect = False
        Me.dgvElement.Name = "dgvElement"
        Me.dgvElement.RowHeadersVisible = False
        Me.dgvElement.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvElement.Size = New System.Drawing.Size(442, 408)
        Me.dgvElement.TabIndex = 0
        '
        'ColEName
        '
        Me.ColEName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEName.HeaderText = "Name"
        Me.ColEName.Name = "ColEName"
        '
        'ColEID
        '
        Me.ColEID.HeaderText = "ID"
        Me.ColEID.Name = "ColEID"
        Me.ColEID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.Label1.Size = New System.Drawing.Size(128, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dublin core Elements"
        '
        'dgvField
        '
        Me.dgvField.AllowUserToAddRows = False
        Me.dgvField.AllowUserToDeleteRows = False
        Me.dgvField.AllowUserToResizeColumns = False
        Me.dgvField.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvField.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvField.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvField.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvField.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvField.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFTagID, Me.ColFSubfield, Me.ColFID, Me.ColFEdit, Me.ColFDel})
        Me.dgvField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvField.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvField.Location = New System.Drawing.Point(0, 31)
        Me.dgvField.MultiSelect = False
        Me.dgvField.Name = "dgvField"
        Me.dgvField.RowHeadersVisible = False
        Me.dgvField.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvField.Size = New System.Drawing.Size(286, 401)
        Me.dgvField.TabIndex = 2
        '
        'ColFTagID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColFTagID.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColFTagID.HeaderText = "Tag"
        Me.ColFTagID.Name = "ColFTagID"
        Me.ColFTagID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColFTagID.Width = 50
        '
        'ColFSubfield
        '
        Me.ColFSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFSubfield.HeaderText = "Subfield"
        Me.ColFSubfield.Name = "ColFSubfield"
        Me.ColFSubfield.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFID
        '
        Me.ColFID.HeaderText = "ID"
        Me.ColFID.Name = "ColFID"
        Me.ColFID.Visible = False
        '
        'ColFEdit
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFEdit.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColFEdit.HeaderText = ""
        Me.ColFEdit.Image = My.Resources.Resources.GridEdit16
        Me.ColFEdit.Name = "ColFEdit"
        Me.ColFEdit.Width = 24
        '
        'ColFDel
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = CType(resources.GetObject("DataGridViewCellStyle5.NullValue"), Object)
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFDel.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColFDel.HeaderText = ""
        Me.ColFDel.Image = My.Resources.Resources.GridDelete16
        Me.ColFDel.Name = "ColFDel"
        Me.ColFDel.Width = 24
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbInsert})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(286, 31)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(76, 28)
        Me.ToolStripLabel1.Text = "MARC fields"
        '
        'tsbInsert
        '
        Me.tsbInsert.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbInsert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbInsert.ForeColor = System.Drawing.Color.DimGray
        Me.tsbInsert.Image = My.Resources.Resources.Add32
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(53, 28)
        Me.tsbInsert.Text = "เพิ่ม"
        '
        'FrmDCSetting
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmDCSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่า Dublin core metadata"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvElement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvElement As System.Windows.Forms.DataGridView
    Friend WithEvents dgvField As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColEName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFTagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFDel As System.Windows.Forms.DataGridViewImageColumn
End Class
