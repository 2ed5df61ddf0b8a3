<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSelectBudget2
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgSelectBudget2))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tgvBudget = New BelsaVik.TreeGridView()
        Me.ColName = New BelsaVik.TreeGridColumn()
        Me.Cola = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colapprove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colsts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbudgetid2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colparent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dgvBudget = New System.Windows.Forms.DataGridView()
        Me.Colckb = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancetemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbudgetid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colapprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBalancetemp = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.tgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tgvBudget)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel3.Controls.Add(Me.dgvBudget)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'tgvBudget
        '
        Me.tgvBudget.AllowUserToAddRows = False
        Me.tgvBudget.AllowUserToDeleteRows = False
        Me.tgvBudget.AllowUserToResizeColumns = False
        Me.tgvBudget.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.tgvBudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tgvBudget.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.tgvBudget.BackgroundColor = System.Drawing.SystemColors.Window
        Me.tgvBudget.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.tgvBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.tgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColName, Me.Cola, Me.Colb, Me.Colbt, Me.Colupid2, Me.Colbcode, Me.Colunit, Me.Colapprove, Me.Colsts, Me.Colbudgetid2, Me.Colparent})
        resources.ApplyResources(Me.tgvBudget, "tgvBudget")
        Me.tgvBudget.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.tgvBudget.ImageList = Nothing
        Me.tgvBudget.MultiSelect = False
        Me.tgvBudget.Name = "tgvBudget"
        Me.tgvBudget.RowHeadersVisible = False
        Me.tgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tgvBudget.ShowLines = False
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.DefaultNodeImage = Nothing
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        Me.ColName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cola
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cola.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Cola, "Cola")
        Me.Cola.Name = "Cola"
        Me.Cola.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colb
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colb.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Colb, "Colb")
        Me.Colb.Name = "Colb"
        Me.Colb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colbt
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colbt.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Colbt, "Colbt")
        Me.Colbt.Name = "Colbt"
        Me.Colbt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colupid2
        '
        resources.ApplyResources(Me.Colupid2, "Colupid2")
        Me.Colupid2.Name = "Colupid2"
        Me.Colupid2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colbcode
        '
        resources.ApplyResources(Me.Colbcode, "Colbcode")
        Me.Colbcode.Name = "Colbcode"
        Me.Colbcode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colunit
        '
        resources.ApplyResources(Me.Colunit, "Colunit")
        Me.Colunit.Name = "Colunit"
        Me.Colunit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colapprove
        '
        resources.ApplyResources(Me.Colapprove, "Colapprove")
        Me.Colapprove.Name = "Colapprove"
        Me.Colapprove.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colsts
        '
        resources.ApplyResources(Me.Colsts, "Colsts")
        Me.Colsts.Name = "Colsts"
        Me.Colsts.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colbudgetid2
        '
        resources.ApplyResources(Me.Colbudgetid2, "Colbudgetid2")
        Me.Colbudgetid2.Name = "Colbudgetid2"
        Me.Colbudgetid2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colparent
        '
        resources.ApplyResources(Me.Colparent, "Colparent")
        Me.Colparent.Name = "Colparent"
        Me.Colparent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblYear, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStatus, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'dgvBudget
        '
        Me.dgvBudget.AllowUserToAddRows = False
        Me.dgvBudget.AllowUserToDeleteRows = False
        Me.dgvBudget.AllowUserToOrderColumns = True
        Me.dgvBudget.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvBudget.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colckb, Me.ColNo, Me.ColUPID, Me.Colmain, Me.Colunitname, Me.Colamount, Me.Colbalance, Me.Colbalancetemp, Me.Colyear, Me.Colcode, Me.Colbudgetid, Me.Colapprover, Me.Colstatus, Me.Colunitid})
        resources.ApplyResources(Me.dgvBudget, "dgvBudget")
        Me.dgvBudget.MultiSelect = False
        Me.dgvBudget.Name = "dgvBudget"
        Me.dgvBudget.ReadOnly = True
        Me.dgvBudget.RowHeadersVisible = False
        Me.dgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Colckb
        '
        Me.Colckb.Frozen = True
        resources.ApplyResources(Me.Colckb, "Colckb")
        Me.Colckb.Name = "Colckb"
        Me.Colckb.ReadOnly = True
        '
        'ColNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColNo.Frozen = True
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColUPID
        '
        Me.ColUPID.DataPropertyName = "UPID"
        Me.ColUPID.Frozen = True
        resources.ApplyResources(Me.ColUPID, "ColUPID")
        Me.ColUPID.Name = "ColUPID"
        Me.ColUPID.ReadOnly = True
        '
        'Colmain
        '
        resources.ApplyResources(Me.Colmain, "Colmain")
        Me.Colmain.Name = "Colmain"
        Me.Colmain.ReadOnly = True
        '
        'Colunitname
        '
        resources.ApplyResources(Me.Colunitname, "Colunitname")
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        '
        'Colamount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colamount.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Colamount, "Colamount")
        Me.Colamount.Name = "Colamount"
        Me.Colamount.ReadOnly = True
        '
        'Colbalance
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbalance.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Colbalance, "Colbalance")
        Me.Colbalance.Name = "Colbalance"
        Me.Colbalance.ReadOnly = True
        '
        'Colbalancetemp
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbalancetemp.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Colbalancetemp, "Colbalancetemp")
        Me.Colbalancetemp.Name = "Colbalancetemp"
        Me.Colbalancetemp.ReadOnly = True
        '
        'Colyear
        '
        resources.ApplyResources(Me.Colyear, "Colyear")
        Me.Colyear.Name = "Colyear"
        Me.Colyear.ReadOnly = True
        '
        'Colcode
        '
        resources.ApplyResources(Me.Colcode, "Colcode")
        Me.Colcode.Name = "Colcode"
        Me.Colcode.ReadOnly = True
        '
        'Colbudgetid
        '
        resources.ApplyResources(Me.Colbudgetid, "Colbudgetid")
        Me.Colbudgetid.Name = "Colbudgetid"
        Me.Colbudgetid.ReadOnly = True
        '
        'Colapprover
        '
        resources.ApplyResources(Me.Colapprover, "Colapprover")
        Me.Colapprover.Name = "Colapprover"
        Me.Colapprover.ReadOnly = True
        '
        'Colstatus
        '
        resources.ApplyResources(Me.Colstatus, "Colstatus")
        Me.Colstatus.Name = "Colstatus"
        Me.Colstatus.ReadOnly = True
        '
        'Colunitid
        '
        resources.ApplyResources(Me.Colunitid, "Colunitid")
        Me.Colunitid.Name = "Colunitid"
        Me.Colunitid.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearch, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbSearch, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'btnSearch
        '
        Me.btnSearch.Image = Global.Acquisition.My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbSearch
        '
        Me.cmbSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch.FormattingEnabled = True
        Me.cmbSearch.Items.AddRange(New Object() {resources.GetString("cmbSearch.Items"), resources.GetString("cmbSearch.Items1"), resources.GetString("cmbSearch.Items2")})
        resources.ApplyResources(Me.cmbSearch, "cmbSearch")
        Me.cmbSearch.Name = "cmbSearch"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnClose)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblBalancetemp, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBalance, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAmount, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblBalancetemp
        '
        resources.ApplyResources(Me.lblBalancetemp, "lblBalancetemp")
        Me.lblBalancetemp.Name = "lblBalancetemp"
        '
        'lblBalance
        '
        resources.ApplyResources(Me.lblBalance, "lblBalance")
        Me.lblBalance.Name = "lblBalance"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.Name = "lblAmount"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'DlgSelectBudget2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgSelectBudget2"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.tgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvBudget As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblBalancetemp As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Colckb As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colmain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancetemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbudgetid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colapprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tgvBudget As BelsaVik.TreeGridView
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ColName As BelsaVik.TreeGridColumn
    Friend WithEvents Cola As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colapprove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colsts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbudgetid2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colparent As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
