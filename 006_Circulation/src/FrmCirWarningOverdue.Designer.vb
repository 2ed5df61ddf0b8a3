<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirWarningOverdue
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
        Me.lblDays = New System.Windows.Forms.Label()
        Me.txtDays = New System.Windows.Forms.TextBox()
        Me.lblPatron = New System.Windows.Forms.Label()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvOverdue = New System.Windows.Forms.DataGridView()
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPatron = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDuedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbSendmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportPDF = New System.Windows.Forms.ToolStripButton()
        Me.tsbSetting = New System.Windows.Forms.ToolStripButton()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBackground.Controls.Add(Me.dgvOverdue)
        Me.pnlBackground.Controls.Add(Me.lblResult)
        Me.pnlBackground.Controls.Add(Me.pnlSearch)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlSearch.Controls.Add(Me.lblDays)
        Me.lblDays.Location = New System.Drawing.Point(8, 10)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(8, 13)
        Me.lblDays.Text = "Days overdue at least"
        Me.pnlSearch.Controls.Add(Me.txtDays)
        Me.txtDays.Location = New System.Drawing.Point(154, 10)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(60, 24)
        Me.pnlSearch.Controls.Add(Me.lblPatron)
        Me.lblPatron.Location = New System.Drawing.Point(220, 10)
        Me.lblPatron.Name = "lblPatron"
        Me.lblPatron.AutoSize = True
        Me.lblPatron.Location = New System.Drawing.Point(220, 13)
        Me.lblPatron.Text = "Patron code"
        Me.pnlSearch.Controls.Add(Me.txtPatroncode)
        Me.txtPatroncode.Location = New System.Drawing.Point(306, 10)
        Me.txtPatroncode.Name = "txtPatroncode"
        Me.txtPatroncode.Size = New System.Drawing.Size(150, 24)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.btnSearch.Location = New System.Drawing.Point(462, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.Text = "Search"
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Height = 44
        Me.pnlSearch.Name = "pnlSearch"
        Me.dgvOverdue.AllowUserToAddRows = False
        Me.dgvOverdue.AllowUserToDeleteRows = False
        Me.dgvOverdue.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvOverdue.RowHeadersVisible = False
        Me.dgvOverdue.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOverdue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOverdue.Name = "dgvOverdue"
        Me.dgvOverdue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colNo, Me.colPatroncode, Me.colPatron, Me.colEmail, Me.colBarcode, Me.colTitle, Me.colDuedate, Me.colDays, Me.colIndex})
        Me.colCheck.Name = "colCheck"
        Me.colCheck.HeaderText = ""
        Me.colCheck.Width = 30
        Me.colNo.Name = "colNo"
        Me.colNo.HeaderText = "No."
        Me.colNo.ReadOnly = True
        Me.colNo.Width = 45
        Me.colPatroncode.Name = "colPatroncode"
        Me.colPatroncode.HeaderText = "Patron code"
        Me.colPatroncode.ReadOnly = True
        Me.colPatroncode.Width = 110
        Me.colPatron.Name = "colPatron"
        Me.colPatron.HeaderText = "Patron"
        Me.colPatron.ReadOnly = True
        Me.colPatron.Width = 170
        Me.colEmail.Name = "colEmail"
        Me.colEmail.HeaderText = "E-mail"
        Me.colEmail.ReadOnly = True
        Me.colEmail.Width = 160
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.HeaderText = "Barcode"
        Me.colBarcode.ReadOnly = True
        Me.colBarcode.Width = 110
        Me.colTitle.Name = "colTitle"
        Me.colTitle.HeaderText = "Title"
        Me.colTitle.ReadOnly = True
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDuedate.Name = "colDuedate"
        Me.colDuedate.HeaderText = "Due date"
        Me.colDuedate.ReadOnly = True
        Me.colDuedate.Width = 110
        Me.colDays.Name = "colDays"
        Me.colDays.HeaderText = "Days"
        Me.colDays.ReadOnly = True
        Me.colDays.Width = 55
        Me.colIndex.Name = "colIndex"
        Me.colIndex.ReadOnly = True
        Me.colIndex.Visible = False
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tsbSendmail, Me.tsbExportPDF, Me.tsbSetting})
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Text = "Print"
        Me.tsbPrint.Image = Global.Circulation.My.Resources.Resources.Print32
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.tsbSendmail.Name = "tsbSendmail"
        Me.tsbSendmail.Text = "Send mail"
        Me.tsbSendmail.Image = Global.Circulation.My.Resources.Resources.SendMail32
        Me.tsbSendmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.tsbExportPDF.Name = "tsbExportPDF"
        Me.tsbExportPDF.Text = "Export PDF"
        Me.tsbExportPDF.Image = Global.Circulation.My.Resources.Resources.Save32
        Me.tsbExportPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.tsbSetting.Name = "tsbSetting"
        Me.tsbSetting.Text = "PDF folder"
        Me.tsbSetting.Image = Global.Circulation.My.Resources.Resources.OpenFile32
        Me.tsbSetting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.lblResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblResult.Height = 22
        Me.lblResult.Name = "lblResult"
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "FrmCirWarningOverdue"
        Me.Text = "Overdue warnings"
        Me.pnlBackground.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents lblPatron As System.Windows.Forms.Label
    Friend WithEvents txtPatroncode As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgvOverdue As System.Windows.Forms.DataGridView
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatron As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDuedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSendmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExportPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblResult As System.Windows.Forms.Label
End Class
