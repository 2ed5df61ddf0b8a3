Imports BelsaVik.Database
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcBudgetSource
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcBudgetSource))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddBudgetSource = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.dgvBGSource = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGSOURCENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGSOURCENAMEENG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbsstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGSOURCEID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvBGSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddBudgetSource, Me.ToolStripLabel2})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbAddBudgetSource
        '
        Me.tsbAddBudgetSource.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddBudgetSource.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAddBudgetSource, "tsbAddBudgetSource")
        Me.tsbAddBudgetSource.Name = "tsbAddBudgetSource"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'dgvBGSource
        '
        Me.dgvBGSource.AllowUserToAddRows = False
        Me.dgvBGSource.AllowUserToDeleteRows = False
        Me.dgvBGSource.AllowUserToOrderColumns = True
        Me.dgvBGSource.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBGSource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvBGSource.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvBGSource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBGSource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn5, Me.DataGridViewTextBoxColumn7, Me.BGSOURCENAME, Me.BGSOURCENAMEENG, Me.Colbsstatus, Me.BGSOURCEID, Me.DataGridViewImageColumn5, Me.DataGridViewImageColumn6})
        resources.ApplyResources(Me.dgvBGSource, "dgvBGSource")
        Me.dgvBGSource.MultiSelect = False
        Me.dgvBGSource.Name = "dgvBGSource"
        Me.dgvBGSource.RowHeadersVisible = False
        Me.dgvBGSource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn5, "DataGridViewCheckBoxColumn5")
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'BGSOURCENAME
        '
        Me.BGSOURCENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BGSOURCENAME.DataPropertyName = "BGSOURCENAME"
        resources.ApplyResources(Me.BGSOURCENAME, "BGSOURCENAME")
        Me.BGSOURCENAME.Name = "BGSOURCENAME"
        Me.BGSOURCENAME.ReadOnly = True
        '
        'BGSOURCENAMEENG
        '
        Me.BGSOURCENAMEENG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BGSOURCENAMEENG.DataPropertyName = "BGSOURCENAMEENG"
        resources.ApplyResources(Me.BGSOURCENAMEENG, "BGSOURCENAMEENG")
        Me.BGSOURCENAMEENG.Name = "BGSOURCENAMEENG"
        '
        'Colbsstatus
        '
        Me.Colbsstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colbsstatus, "Colbsstatus")
        Me.Colbsstatus.Name = "Colbsstatus"
        '
        'BGSOURCEID
        '
        Me.BGSOURCEID.DataPropertyName = "BGSOURCEID"
        resources.ApplyResources(Me.BGSOURCEID, "BGSOURCEID")
        Me.BGSOURCEID.Name = "BGSOURCEID"
        Me.BGSOURCEID.ReadOnly = True
        '
        'DataGridViewImageColumn5
        '
        resources.ApplyResources(Me.DataGridViewImageColumn5, "DataGridViewImageColumn5")
        Me.DataGridViewImageColumn5.Image = My.Resources.Resources.GridEdit16
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        '
        'DataGridViewImageColumn6
        '
        resources.ApplyResources(Me.DataGridViewImageColumn6, "DataGridViewImageColumn6")
        Me.DataGridViewImageColumn6.Image = My.Resources.Resources.GridDelete16
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'UcBudgetSource
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvBGSource)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Name = "UcBudgetSource"
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        CType(Me.dgvBGSource,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddBudgetSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dgvBGSource As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewCheckBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BGSOURCENAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BGSOURCENAMEENG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbsstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BGSOURCEID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn6 As System.Windows.Forms.DataGridViewImageColumn

End Class
