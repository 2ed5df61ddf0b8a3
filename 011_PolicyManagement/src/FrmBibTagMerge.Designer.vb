<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBibTagMerge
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
      Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBibTagMerge))
      Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Me.Panel1 = New System.Windows.Forms.Panel()
      Me.btnCancel = New System.Windows.Forms.Button()
      Me.btnSave = New System.Windows.Forms.Button()
      Me.dgvTag = New System.Windows.Forms.DataGridView()
      Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.ColDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
      Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
      Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
      Me.tstTag = New System.Windows.Forms.ToolStripTextBox()
      Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
      Me.pnlBackground.SuspendLayout()
      Me.Panel1.SuspendLayout()
      CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.ToolStrip1.SuspendLayout()
      Me.SuspendLayout()
      '
      'pnlBackground
      '
      Me.pnlBackground.Controls.Add(Me.dgvTag)
      Me.pnlBackground.Controls.Add(Me.ToolStrip1)
      Me.pnlBackground.Controls.Add(Me.Panel1)
      '
      'Panel1
      '
      Me.Panel1.Controls.Add(Me.btnCancel)
      Me.Panel1.Controls.Add(Me.btnSave)
      resources.ApplyResources(Me.Panel1, "Panel1")
      Me.Panel1.Name = "Panel1"
      '
      'btnCancel
      '
      resources.ApplyResources(Me.btnCancel, "btnCancel")
      Me.btnCancel.Name = "btnCancel"
      Me.btnCancel.UseVisualStyleBackColor = True
      '
      'btnSave
      '
      resources.ApplyResources(Me.btnSave, "btnSave")
      Me.btnSave.Name = "btnSave"
      Me.btnSave.UseVisualStyleBackColor = True
      '
      'dgvTag
      '
      Me.dgvTag.AllowUserToAddRows = False
      Me.dgvTag.AllowUserToDeleteRows = False
      Me.dgvTag.AllowUserToResizeColumns = False
      Me.dgvTag.AllowUserToResizeRows = False
      DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
      Me.dgvTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
      Me.dgvTag.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
      Me.dgvTag.BackgroundColor = System.Drawing.SystemColors.Window
      Me.dgvTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.dgvTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColTag, Me.ColDesc})
      resources.ApplyResources(Me.dgvTag, "dgvTag")
      Me.dgvTag.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
      Me.dgvTag.Name = "dgvTag"
      Me.dgvTag.RowHeadersVisible = False
      Me.dgvTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      '
      'ColChk
      '
      Me.ColChk.FalseValue = "False"
      resources.ApplyResources(Me.ColChk, "ColChk")
      Me.ColChk.Name = "ColChk"
      Me.ColChk.TrueValue = "True"
      '
      'ColTag
      '
      resources.ApplyResources(Me.ColTag, "ColTag")
      Me.ColTag.Name = "ColTag"
      Me.ColTag.ReadOnly = True
      Me.ColTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'ColDesc
      '
      Me.ColDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
      DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.ColDesc.DefaultCellStyle = DataGridViewCellStyle4
      resources.ApplyResources(Me.ColDesc, "ColDesc")
      Me.ColDesc.Name = "ColDesc"
      Me.ColDesc.ReadOnly = True
      Me.ColDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'ToolStrip1
      '
      resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
      Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
      Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
      Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tsbSearch, Me.tstTag, Me.ToolStripLabel1})
      Me.ToolStrip1.Name = "ToolStrip1"
      '
      'ToolStripLabel2
      '
      Me.ToolStripLabel2.Name = "ToolStripLabel2"
      resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
      '
      'tsbSearch
      '
      Me.tsbSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
      Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.tsbSearch.Image = My.Resources.Resources.Search24x24
      resources.ApplyResources(Me.tsbSearch, "tsbSearch")
      Me.tsbSearch.Name = "tsbSearch"
      '
      'tstTag
      '
      Me.tstTag.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
      Me.tstTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      resources.ApplyResources(Me.tstTag, "tstTag")
      Me.tstTag.Name = "tstTag"
      '
      'ToolStripLabel1
      '
      Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
      Me.ToolStripLabel1.Name = "ToolStripLabel1"
      resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
      '
      'FrmBibTagMerge
      '
      resources.ApplyResources(Me, "$this")
      Me.Name = "FrmBibTagMerge"
      Me.pnlBackground.ResumeLayout(False)
      Me.pnlBackground.PerformLayout()
      Me.Panel1.ResumeLayout(False)
      CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents dgvTag As System.Windows.Forms.DataGridView
   Friend WithEvents btnCancel As System.Windows.Forms.Button
   Friend WithEvents btnSave As System.Windows.Forms.Button
   Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
   Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents ColDesc As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
   Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
   Friend WithEvents tstTag As System.Windows.Forms.ToolStripTextBox
   Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
   Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
End Class
