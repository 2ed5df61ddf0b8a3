<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDash
    Inherits BelsaVik._inheritForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvDash = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tslDash = New System.Windows.Forms.ToolStripLabel()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvDash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBackground.Controls.Add(Me.dgvDash)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.dgvDash.AllowUserToAddRows = False
        Me.dgvDash.AllowUserToDeleteRows = False
        Me.dgvDash.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvDash.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColName, Me.ColCount, Me.ColID})
        Me.dgvDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDash.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDash.Name = "dgvDash"
        Me.dgvDash.RowHeadersVisible = False
        Me.dgvDash.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.Name = "ColNo"
        Me.ColNo.Width = 60
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.HeaderText = "งาน"
        Me.ColName.Name = "ColName"
        Me.ColCount.HeaderText = "จำนวน"
        Me.ColCount.Name = "ColCount"
        Me.ColCount.Width = 160
        Me.ColID.Name = "ColID"
        Me.ColID.Visible = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslDash, Me.tsbRefresh})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tslDash.Name = "tslDash"
        Me.tsbRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbRefresh.Image = Global.Acquisition.My.Resources.Resources.Refresh32
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Text = "Refresh"
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Name = "FrmDash"
        Me.Text = "Dashboard"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvDash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents dgvDash As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tslDash As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
End Class
