<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMarc21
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DgvMarcFieldBIB = New System.Windows.Forms.DataGridView()
        Me.ColStateSetBIB = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFieldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFieldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTagID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeforeSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAfterSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMerge = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DgvMarcFieldItem = New System.Windows.Forms.DataGridView()
        Me.ColStateSetitem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColAcquis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lbNote = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DgvMarcFieldBIB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvMarcFieldItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1107, 563)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(843, 20)
        Me.lblTitle.Text = "การกำหนด BIB และ ITEM"
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleName = "New item selection"
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.miniToolStrip.Location = New System.Drawing.Point(72, 6)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.miniToolStrip.Size = New System.Drawing.Size(745, 31)
        Me.miniToolStrip.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1103, 559)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1103, 559)
        Me.Panel2.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DgvMarcFieldBIB, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DgvMarcFieldItem, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbNote, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.509804!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 95.4902!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1103, 559)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'DgvMarcFieldBIB
        '
        Me.DgvMarcFieldBIB.AllowUserToAddRows = False
        Me.DgvMarcFieldBIB.AllowUserToDeleteRows = False
        Me.DgvMarcFieldBIB.AllowUserToResizeRows = False
        Me.DgvMarcFieldBIB.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvMarcFieldBIB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvMarcFieldBIB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvMarcFieldBIB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStateSetBIB, Me.ColFieldID, Me.ColFieldName, Me.ColTagID, Me.ColSubfield, Me.ColBeforeSubfield, Me.ColAfterSubfield, Me.ColMerge})
        Me.DgvMarcFieldBIB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvMarcFieldBIB.Location = New System.Drawing.Point(3, 27)
        Me.DgvMarcFieldBIB.MultiSelect = False
        Me.DgvMarcFieldBIB.Name = "DgvMarcFieldBIB"
        Me.DgvMarcFieldBIB.ReadOnly = True
        Me.DgvMarcFieldBIB.RowHeadersVisible = False
        Me.DgvMarcFieldBIB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvMarcFieldBIB.Size = New System.Drawing.Size(752, 508)
        Me.DgvMarcFieldBIB.TabIndex = 3
        '
        'ColStateSetBIB
        '
        Me.ColStateSetBIB.HeaderText = ""
        Me.ColStateSetBIB.MinimumWidth = 50
        Me.ColStateSetBIB.Name = "ColStateSetBIB"
        Me.ColStateSetBIB.ReadOnly = True
        Me.ColStateSetBIB.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStateSetBIB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColStateSetBIB.Width = 50
        '
        'ColFieldID
        '
        Me.ColFieldID.HeaderText = "FieldID"
        Me.ColFieldID.Name = "ColFieldID"
        Me.ColFieldID.ReadOnly = True
        '
        'ColFieldName
        '
        Me.ColFieldName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFieldName.HeaderText = "NameField"
        Me.ColFieldName.MinimumWidth = 200
        Me.ColFieldName.Name = "ColFieldName"
        Me.ColFieldName.ReadOnly = True
        '
        'ColTagID
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColTagID.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColTagID.HeaderText = "TagID"
        Me.ColTagID.MinimumWidth = 60
        Me.ColTagID.Name = "ColTagID"
        Me.ColTagID.ReadOnly = True
        Me.ColTagID.Width = 60
        '
        'ColSubfield
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSubfield.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColSubfield.HeaderText = "Subfield"
        Me.ColSubfield.MinimumWidth = 60
        Me.ColSubfield.Name = "ColSubfield"
        Me.ColSubfield.ReadOnly = True
        Me.ColSubfield.Width = 60
        '
        'ColBeforeSubfield
        '
        Me.ColBeforeSubfield.HeaderText = "Before Subfield"
        Me.ColBeforeSubfield.MinimumWidth = 60
        Me.ColBeforeSubfield.Name = "ColBeforeSubfield"
        Me.ColBeforeSubfield.ReadOnly = True
        Me.ColBeforeSubfield.Width = 60
        '
        'ColAfterSubfield
        '
        Me.ColAfterSubfield.HeaderText = "After Subfield"
        Me.ColAfterSubfield.MinimumWidth = 60
        Me.ColAfterSubfield.Name = "ColAfterSubfield"
        Me.ColAfterSubfield.ReadOnly = True
        Me.ColAfterSubfield.Width = 60
        '
        'ColMerge
        '
        Me.ColMerge.HeaderText = "Not Repeat"
        Me.ColMerge.MinimumWidth = 100
        Me.ColMerge.Name = "ColMerge"
        Me.ColMerge.ReadOnly = True
        Me.ColMerge.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMerge.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(752, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "BIB"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(781, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "ITEM"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DgvMarcFieldItem
        '
        Me.DgvMarcFieldItem.AllowUserToAddRows = False
        Me.DgvMarcFieldItem.AllowUserToDeleteRows = False
        Me.DgvMarcFieldItem.AllowUserToResizeRows = False
        Me.DgvMarcFieldItem.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvMarcFieldItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvMarcFieldItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvMarcFieldItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStateSetitem, Me.ColAcquis, Me.ColItem})
        Me.DgvMarcFieldItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvMarcFieldItem.Location = New System.Drawing.Point(781, 27)
        Me.DgvMarcFieldItem.MultiSelect = False
        Me.DgvMarcFieldItem.Name = "DgvMarcFieldItem"
        Me.DgvMarcFieldItem.ReadOnly = True
        Me.DgvMarcFieldItem.RowHeadersVisible = False
        Me.DgvMarcFieldItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvMarcFieldItem.Size = New System.Drawing.Size(319, 508)
        Me.DgvMarcFieldItem.TabIndex = 5
        '
        'ColStateSetitem
        '
        Me.ColStateSetitem.HeaderText = ""
        Me.ColStateSetitem.MinimumWidth = 50
        Me.ColStateSetitem.Name = "ColStateSetitem"
        Me.ColStateSetitem.ReadOnly = True
        Me.ColStateSetitem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStateSetitem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColStateSetitem.Width = 50
        '
        'ColAcquis
        '
        Me.ColAcquis.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAcquis.HeaderText = "Field Acquis"
        Me.ColAcquis.MinimumWidth = 50
        Me.ColAcquis.Name = "ColAcquis"
        Me.ColAcquis.ReadOnly = True
        '
        'ColItem
        '
        Me.ColItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColItem.HeaderText = "Field Item"
        Me.ColItem.MinimumWidth = 50
        Me.ColItem.Name = "ColItem"
        Me.ColItem.ReadOnly = True
        '
        'CMS
        '
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(61, 4)
        '
        'lbNote
        '
        Me.lbNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbNote.ForeColor = System.Drawing.Color.Blue
        Me.lbNote.Location = New System.Drawing.Point(859, 540)
        Me.lbNote.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(241, 19)
        Me.lbNote.TabIndex = 44
        Me.lbNote.Text = "กด Delete เพื่อลบ"
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DlgMarc21
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1111, 587)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMarc21"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การกำหนด BIB และ ITEM"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DgvMarcFieldBIB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvMarcFieldItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DgvMarcFieldBIB As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DgvMarcFieldItem As System.Windows.Forms.DataGridView
    Friend WithEvents CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ColStateSetitem As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColAcquis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStateSetBIB As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFieldID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTagID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeforeSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAfterSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMerge As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lbNote As System.Windows.Forms.Label

End Class
