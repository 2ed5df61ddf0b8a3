<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPattern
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPattern))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStripPt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmiSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiCreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdCancle = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCreate = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dtgPattern = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.MenuStripPt.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dtgPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel4)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'MenuStripPt
        '
        resources.ApplyResources(Me.MenuStripPt, "MenuStripPt")
        Me.MenuStripPt.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStripPt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiSelect, Me.tmiCreate, Me.tmiEdit, Me.tmiDel, Me.tmiClose})
        Me.MenuStripPt.Name = "MenuStripInd"
        Me.MenuStripPt.ShowImageMargin = False
        '
        'tmiSelect
        '
        resources.ApplyResources(Me.tmiSelect, "tmiSelect")
        Me.tmiSelect.Name = "tmiSelect"
        '
        'tmiCreate
        '
        resources.ApplyResources(Me.tmiCreate, "tmiCreate")
        Me.tmiCreate.Name = "tmiCreate"
        '
        'tmiEdit
        '
        resources.ApplyResources(Me.tmiEdit, "tmiEdit")
        Me.tmiEdit.Name = "tmiEdit"
        '
        'tmiDel
        '
        resources.ApplyResources(Me.tmiDel, "tmiDel")
        Me.tmiDel.Name = "tmiDel"
        '
        'tmiClose
        '
        resources.ApplyResources(Me.tmiClose, "tmiClose")
        Me.tmiClose.Name = "tmiClose"
        '
        'cmdSelect
        '
        resources.ApplyResources(Me.cmdSelect, "cmdSelect")
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdCancle
        '
        resources.ApplyResources(Me.cmdCancle, "cmdCancle")
        Me.cmdCancle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancle.Name = "cmdCancle"
        Me.cmdCancle.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSelect, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCancle, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCreate, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdDelete, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdEdit, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'cmdCreate
        '
        resources.ApplyResources(Me.cmdCreate, "cmdCreate")
        Me.cmdCreate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Name = "Panel1"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.dtgPattern)
        Me.Panel4.Name = "Panel4"
        '
        'dtgPattern
        '
        resources.ApplyResources(Me.dtgPattern, "dtgPattern")
        Me.dtgPattern.AllowUserToAddRows = False
        Me.dtgPattern.AllowUserToDeleteRows = False
        Me.dtgPattern.AllowUserToOrderColumns = True
        Me.dtgPattern.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dtgPattern.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgPattern.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgPattern.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dtgPattern.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgPattern.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColTag, Me.ColInd1, Me.ColInd2, Me.ColPatt, Me.ColLine})
        Me.dtgPattern.ContextMenuStrip = Me.MenuStripPt
        Me.dtgPattern.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dtgPattern.MultiSelect = False
        Me.dtgPattern.Name = "dtgPattern"
        Me.dtgPattern.RowHeadersVisible = False
        Me.dtgPattern.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        '
        'ColNo
        '
        Me.ColNo.FalseValue = "False"
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.TrueValue = "True"
        '
        'ColTag
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColTag.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColTag, "ColTag")
        Me.ColTag.Name = "ColTag"
        Me.ColTag.ReadOnly = True
        Me.ColTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        Me.ColInd1.ReadOnly = True
        Me.ColInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColInd2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
        Me.ColInd2.ReadOnly = True
        Me.ColInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPatt
        '
        Me.ColPatt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColPatt.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColPatt, "ColPatt")
        Me.ColPatt.Name = "ColPatt"
        Me.ColPatt.ReadOnly = True
        Me.ColPatt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPatt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLine
        '
        resources.ApplyResources(Me.ColLine, "ColLine")
        Me.ColLine.Name = "ColLine"
        Me.ColLine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.dgvHeader)
        Me.Panel2.Name = "Panel2"
        '
        'dgvHeader
        '
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
        Me.dgvHeader.AllowUserToAddRows = False
        Me.dgvHeader.AllowUserToDeleteRows = False
        Me.dgvHeader.AllowUserToResizeColumns = False
        Me.dgvHeader.AllowUserToResizeRows = False
        Me.dgvHeader.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeader.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeader.ColumnHeadersVisible = False
        Me.dgvHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHeader, Me.ColDetail})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Control
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        '
        'FrmPattern
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.MaximizeBox = False
        Me.Name = "FrmPattern"
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.MenuStripPt.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dtgPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dtgPattern As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStripPt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiCreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents cmdCancle As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPatt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLine As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
