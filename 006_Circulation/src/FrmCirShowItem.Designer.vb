<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirShowItem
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
        Me.cboSearchType = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatron = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDuedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHolds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.colHisNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHisPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHisPatron = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHisCheckout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHisDue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHisReturn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvHold = New System.Windows.Forms.DataGridView()
        Me.colHoldQueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldPatron = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpHistory = New System.Windows.Forms.TabPage()
        Me.tpHold = New System.Windows.Forms.TabPage()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.lblResult)
        Me.pnlBackground.Controls.Add(Me.pnlSearch)
        Me.pnlSearch.Controls.Add(Me.cboSearchType)
        Me.cboSearchType.Location = New System.Drawing.Point(8, 10)
        Me.cboSearchType.Name = "cboSearchType"
        Me.cboSearchType.Size = New System.Drawing.Size(120, 24)
        Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.txtSearch.Location = New System.Drawing.Point(134, 10)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(260, 24)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.btnSearch.Location = New System.Drawing.Point(400, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.Text = "Search"
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Height = 44
        Me.pnlSearch.Name = "pnlSearch"
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.colBarcode, Me.colCallno, Me.colTitle, Me.colItemclass, Me.colLocation, Me.colStatus, Me.colPatron, Me.colDuedate, Me.colHolds, Me.colItemid})
        Me.colNo.Name = "colNo"
        Me.colNo.HeaderText = "No."
        Me.colNo.ReadOnly = True
        Me.colNo.Width = 45
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.HeaderText = "Barcode"
        Me.colBarcode.ReadOnly = True
        Me.colBarcode.Width = 110
        Me.colCallno.Name = "colCallno"
        Me.colCallno.HeaderText = "Call number"
        Me.colCallno.ReadOnly = True
        Me.colCallno.Width = 130
        Me.colTitle.Name = "colTitle"
        Me.colTitle.HeaderText = "Title"
        Me.colTitle.ReadOnly = True
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colItemclass.Name = "colItemclass"
        Me.colItemclass.HeaderText = "Item class"
        Me.colItemclass.ReadOnly = True
        Me.colItemclass.Width = 110
        Me.colLocation.Name = "colLocation"
        Me.colLocation.HeaderText = "Branch"
        Me.colLocation.ReadOnly = True
        Me.colLocation.Width = 110
        Me.colStatus.Name = "colStatus"
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 110
        Me.colPatron.Name = "colPatron"
        Me.colPatron.HeaderText = "Borrowed by"
        Me.colPatron.ReadOnly = True
        Me.colPatron.Width = 170
        Me.colDuedate.Name = "colDuedate"
        Me.colDuedate.HeaderText = "Due date"
        Me.colDuedate.ReadOnly = True
        Me.colDuedate.Width = 120
        Me.colHolds.Name = "colHolds"
        Me.colHolds.HeaderText = "Holds"
        Me.colHolds.ReadOnly = True
        Me.colHolds.Width = 50
        Me.colItemid.Name = "colItemid"
        Me.colItemid.ReadOnly = True
        Me.colItemid.Visible = False
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHisNo, Me.colHisPatroncode, Me.colHisPatron, Me.colHisCheckout, Me.colHisDue, Me.colHisReturn})
        Me.colHisNo.Name = "colHisNo"
        Me.colHisNo.HeaderText = "No."
        Me.colHisNo.ReadOnly = True
        Me.colHisNo.Width = 45
        Me.colHisPatroncode.Name = "colHisPatroncode"
        Me.colHisPatroncode.HeaderText = "Patron code"
        Me.colHisPatroncode.ReadOnly = True
        Me.colHisPatroncode.Width = 110
        Me.colHisPatron.Name = "colHisPatron"
        Me.colHisPatron.HeaderText = "Patron"
        Me.colHisPatron.ReadOnly = True
        Me.colHisPatron.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colHisCheckout.Name = "colHisCheckout"
        Me.colHisCheckout.HeaderText = "Checked out"
        Me.colHisCheckout.ReadOnly = True
        Me.colHisCheckout.Width = 150
        Me.colHisDue.Name = "colHisDue"
        Me.colHisDue.HeaderText = "Due"
        Me.colHisDue.ReadOnly = True
        Me.colHisDue.Width = 150
        Me.colHisReturn.Name = "colHisReturn"
        Me.colHisReturn.HeaderText = "Returned"
        Me.colHisReturn.ReadOnly = True
        Me.colHisReturn.Width = 150
        Me.dgvHold.AllowUserToAddRows = False
        Me.dgvHold.AllowUserToDeleteRows = False
        Me.dgvHold.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvHold.RowHeadersVisible = False
        Me.dgvHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHold.Name = "dgvHold"
        Me.dgvHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHoldQueue, Me.colHoldPatroncode, Me.colHoldPatron, Me.colHoldDate, Me.colHoldStatus})
        Me.colHoldQueue.Name = "colHoldQueue"
        Me.colHoldQueue.HeaderText = "Queue"
        Me.colHoldQueue.ReadOnly = True
        Me.colHoldQueue.Width = 55
        Me.colHoldPatroncode.Name = "colHoldPatroncode"
        Me.colHoldPatroncode.HeaderText = "Patron code"
        Me.colHoldPatroncode.ReadOnly = True
        Me.colHoldPatroncode.Width = 110
        Me.colHoldPatron.Name = "colHoldPatron"
        Me.colHoldPatron.HeaderText = "Patron"
        Me.colHoldPatron.ReadOnly = True
        Me.colHoldPatron.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colHoldDate.Name = "colHoldDate"
        Me.colHoldDate.HeaderText = "Hold date"
        Me.colHoldDate.ReadOnly = True
        Me.colHoldDate.Width = 150
        Me.colHoldStatus.Name = "colHoldStatus"
        Me.colHoldStatus.HeaderText = "Status"
        Me.colHoldStatus.ReadOnly = True
        Me.colHoldStatus.Width = 150
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.SplitterDistance = 260
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvItem)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Controls.Add(Me.tpHistory)
        Me.tpHistory.Controls.Add(Me.dgvHistory)
        Me.tpHistory.Name = "tpHistory"
        Me.tpHistory.Text = "Loan history"
        Me.TabControl1.Controls.Add(Me.tpHold)
        Me.tpHold.Controls.Add(Me.dgvHold)
        Me.tpHold.Name = "tpHold"
        Me.tpHold.Text = "Holds"
        Me.lblResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblResult.Height = 22
        Me.lblResult.Name = "lblResult"
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "FrmCirShowItem"
        Me.Text = "Search items"
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents cboSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatron As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDuedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHolds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents colHisNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHisPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHisPatron As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHisCheckout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHisDue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHisReturn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvHold As System.Windows.Forms.DataGridView
    Friend WithEvents colHoldQueue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldPatron As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpHistory As System.Windows.Forms.TabPage
    Friend WithEvents tpHold As System.Windows.Forms.TabPage
    Friend WithEvents lblResult As System.Windows.Forms.Label
End Class
