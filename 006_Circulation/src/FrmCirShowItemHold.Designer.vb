<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirShowItemHold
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
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvHold = New System.Windows.Forms.DataGridView()
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatron = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExpire = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBackground.Controls.Add(Me.dgvHold)
        Me.pnlBackground.Controls.Add(Me.lblResult)
        Me.pnlBackground.Controls.Add(Me.pnlSearch)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlSearch.Controls.Add(Me.cboStatus)
        Me.cboStatus.Location = New System.Drawing.Point(8, 10)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(190, 24)
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.lblSearch.Location = New System.Drawing.Point(204, 10)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(204, 13)
        Me.lblSearch.Text = "Patron code / barcode"
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.txtSearch.Location = New System.Drawing.Point(360, 10)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(180, 24)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.btnSearch.Location = New System.Drawing.Point(546, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.Text = "Search"
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Height = 44
        Me.pnlSearch.Name = "pnlSearch"
        Me.dgvHold.AllowUserToAddRows = False
        Me.dgvHold.AllowUserToDeleteRows = False
        Me.dgvHold.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvHold.RowHeadersVisible = False
        Me.dgvHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHold.Name = "dgvHold"
        Me.dgvHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colNo, Me.colType, Me.colPatroncode, Me.colPatron, Me.colItem, Me.colTitle, Me.colHolddate, Me.colStatus, Me.colQueue, Me.colExpire, Me.colHoldid})
        Me.colCheck.Name = "colCheck"
        Me.colCheck.HeaderText = ""
        Me.colCheck.Width = 30
        Me.colNo.Name = "colNo"
        Me.colNo.HeaderText = "No."
        Me.colNo.ReadOnly = True
        Me.colNo.Width = 45
        Me.colType.Name = "colType"
        Me.colType.HeaderText = "Type"
        Me.colType.ReadOnly = True
        Me.colType.Width = 70
        Me.colPatroncode.Name = "colPatroncode"
        Me.colPatroncode.HeaderText = "Patron code"
        Me.colPatroncode.ReadOnly = True
        Me.colPatroncode.Width = 110
        Me.colPatron.Name = "colPatron"
        Me.colPatron.HeaderText = "Patron"
        Me.colPatron.ReadOnly = True
        Me.colPatron.Width = 170
        Me.colItem.Name = "colItem"
        Me.colItem.HeaderText = "Barcode / title no."
        Me.colItem.ReadOnly = True
        Me.colItem.Width = 120
        Me.colTitle.Name = "colTitle"
        Me.colTitle.HeaderText = "Title"
        Me.colTitle.ReadOnly = True
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colHolddate.Name = "colHolddate"
        Me.colHolddate.HeaderText = "Hold date"
        Me.colHolddate.ReadOnly = True
        Me.colHolddate.Width = 110
        Me.colStatus.Name = "colStatus"
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 130
        Me.colQueue.Name = "colQueue"
        Me.colQueue.HeaderText = "Queue"
        Me.colQueue.ReadOnly = True
        Me.colQueue.Width = 55
        Me.colExpire.Name = "colExpire"
        Me.colExpire.HeaderText = "Pick up by"
        Me.colExpire.ReadOnly = True
        Me.colExpire.Width = 110
        Me.colHoldid.Name = "colHoldid"
        Me.colHoldid.ReadOnly = True
        Me.colHoldid.Visible = False
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCancel, Me.tsbRefresh})
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Text = "Cancel hold"
        Me.tsbCancel.Image = Global.Circulation.My.Resources.Resources.GridDelete16
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.Image = Global.Circulation.My.Resources.Resources.Refresh32
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.lblResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblResult.Height = 22
        Me.lblResult.Name = "lblResult"
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "FrmCirShowItemHold"
        Me.Text = "Search holds"
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgvHold As System.Windows.Forms.DataGridView
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatron As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHolddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQueue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExpire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblResult As System.Windows.Forms.Label
End Class
