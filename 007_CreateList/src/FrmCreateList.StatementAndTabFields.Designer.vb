Partial NotInheritable Class FrmCreateList
    Inherits BelsaVik._inheritForm

#Region "Pannel"
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#End Region

#Region "dgv"
    Friend WithEvents dgvRecord As System.Windows.Forms.DataGridView

#End Region

#Region "Statement"
    Friend WithEvents txtStatement As System.Windows.Forms.TextBox
    Friend WithEvents dgvStatement As System.Windows.Forms.DataGridView
#End Region

#Region "Statement tool"
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbSelectAll As System.Windows.Forms.ToolStripButton
#End Region

#Region "Record tool"
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbStatement As System.Windows.Forms.ToolStripButton

#End Region

#Region "Data grid"
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

#Region "Context menu"
    Friend WithEvents cmsValue As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsBool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsField As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsCond As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsGroup As System.Windows.Forms.ContextMenuStrip
#End Region

#Region "Gen"
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCrlName As System.Windows.Forms.TextBox
    Friend WithEvents chkCrlPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents txtCrlDesc As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRvfName As System.Windows.Forms.TextBox
    Friend WithEvents chkRvfPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents txtRvfDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmsExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuExpExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExpCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpGen As System.Windows.Forms.TabPage
    Friend WithEvents tbpLdr As System.Windows.Forms.TabPage
    Friend WithEvents lsvLdr As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbp008 As System.Windows.Forms.TabPage
    Friend WithEvents lsv008 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbp007 As System.Windows.Forms.TabPage
    Friend WithEvents lsv007 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvGen As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
#End Region

End Class
