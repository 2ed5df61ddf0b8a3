<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBindVenderlist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBindVenderlist))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tsbBvdAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbBvdDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbJTprint = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tsbLast1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext1 = New System.Windows.Forms.ToolStripButton()
        Me.tslTotalPage1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstCurrentPage1 = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbPrev1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tscPage1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvBvdList = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBvdID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBvdName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBvdEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBvdDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tspTop.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvBvdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tspTop)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBvdAdd, Me.tsbBvdDel, Me.tsbJTprint})
        resources.ApplyResources(Me.tspTop, "tspTop")
        Me.tspTop.Name = "tspTop"
        '
        'tsbBvdAdd
        '
        resources.ApplyResources(Me.tsbBvdAdd, "tsbBvdAdd")
        Me.tsbBvdAdd.Image = My.Resources.Resources.Add24
        Me.tsbBvdAdd.Name = "tsbBvdAdd"
        '
        'tsbBvdDel
        '
        resources.ApplyResources(Me.tsbBvdDel, "tsbBvdDel")
        Me.tsbBvdDel.Image = My.Resources.Resources.DeleteCheck24
        Me.tsbBvdDel.Name = "tsbBvdDel"
        '
        'tsbJTprint
        '
        Me.tsbJTprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbJTprint, "tsbJTprint")
        Me.tsbJTprint.Name = "tsbJTprint"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tspBottom)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'tspBottom
        '
        resources.ApplyResources(Me.tspBottom, "tspBottom")
        Me.tspBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspBottom.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLast1, Me.tsbNext1, Me.tslTotalPage1, Me.tstCurrentPage1, Me.tsbPrev1, Me.tsbFirst1, Me.ToolStripLabel4, Me.tscPage1, Me.ToolStripLabel5})
        Me.tspBottom.Name = "tspBottom"
        Me.tspBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbLast1
        '
        Me.tsbLast1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLast1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbLast1, "tsbLast1")
        Me.tsbLast1.Name = "tsbLast1"
        '
        'tsbNext1
        '
        Me.tsbNext1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNext1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbNext1, "tsbNext1")
        Me.tsbNext1.Name = "tsbNext1"
        '
        'tslTotalPage1
        '
        Me.tslTotalPage1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslTotalPage1.BackColor = System.Drawing.SystemColors.Control
        Me.tslTotalPage1.Name = "tslTotalPage1"
        Me.tslTotalPage1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        resources.ApplyResources(Me.tslTotalPage1, "tslTotalPage1")
        '
        'tstCurrentPage1
        '
        Me.tstCurrentPage1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstCurrentPage1.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.tstCurrentPage1, "tstCurrentPage1")
        Me.tstCurrentPage1.Name = "tstCurrentPage1"
        '
        'tsbPrev1
        '
        Me.tsbPrev1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrev1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbPrev1, "tsbPrev1")
        Me.tsbPrev1.Name = "tsbPrev1"
        '
        'tsbFirst1
        '
        Me.tsbFirst1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbFirst1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbFirst1, "tsbFirst1")
        Me.tsbFirst1.Name = "tsbFirst1"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'tscPage1
        '
        resources.ApplyResources(Me.tscPage1, "tscPage1")
        Me.tscPage1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscPage1.DropDownWidth = 50
        Me.tscPage1.Items.AddRange(New Object() {resources.GetString("tscPage1.Items"), resources.GetString("tscPage1.Items1"), resources.GetString("tscPage1.Items2"), resources.GetString("tscPage1.Items3")})
        Me.tscPage1.Name = "tscPage1"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvBvdList)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvBvdList
        '
        Me.dgvBvdList.AllowUserToAddRows = False
        Me.dgvBvdList.AllowUserToDeleteRows = False
        Me.dgvBvdList.AllowUserToOrderColumns = True
        Me.dgvBvdList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBvdList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBvdList.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBvdList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBvdList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBvdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColBvdID, Me.ColBvdName, Me.ColBvdEdit, Me.ColBvdDel})
        resources.ApplyResources(Me.dgvBvdList, "dgvBvdList")
        Me.dgvBvdList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvBvdList.MultiSelect = False
        Me.dgvBvdList.Name = "dgvBvdList"
        Me.dgvBvdList.RowHeadersVisible = False
        Me.dgvBvdList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        '
        'ColBvdID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColBvdID.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColBvdID, "ColBvdID")
        Me.ColBvdID.Name = "ColBvdID"
        Me.ColBvdID.ReadOnly = True
        '
        'ColBvdName
        '
        Me.ColBvdName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBvdName.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColBvdName, "ColBvdName")
        Me.ColBvdName.Name = "ColBvdName"
        Me.ColBvdName.ReadOnly = True
        '
        'ColBvdEdit
        '
        resources.ApplyResources(Me.ColBvdEdit, "ColBvdEdit")
        Me.ColBvdEdit.Name = "ColBvdEdit"
        '
        'ColBvdDel
        '
        resources.ApplyResources(Me.ColBvdDel, "ColBvdDel")
        Me.ColBvdDel.Name = "ColBvdDel"
        '
        'FrmBindVenderlist
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmBindVenderlist"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvBvdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tspBottom As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLast1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslTotalPage1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstCurrentPage1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbPrev1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscPage1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBvdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBvdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbJTprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvBvdList As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBvdID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBvdName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBvdEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBvdDel As System.Windows.Forms.DataGridViewImageColumn
End Class
