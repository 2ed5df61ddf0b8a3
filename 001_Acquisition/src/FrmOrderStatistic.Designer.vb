<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrderStatistic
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrderStatistic))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnCondition = New System.Windows.Forms.Panel()
        Me.grbCondition = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.cmblocation = New System.Windows.Forms.ComboBox()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.lblPatron = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBudgetYear = New System.Windows.Forms.ComboBox()
        Me.pnlBudget = New System.Windows.Forms.Panel()
        Me.lblBudget = New System.Windows.Forms.Label()
        Me.cmbSearchBudget = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlResult = New System.Windows.Forms.Panel()
        Me.tbStatistic = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSuggestion = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRecpQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNoRecpQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.pnlBackground.SuspendLayout()
        Me.pnCondition.SuspendLayout()
        Me.grbCondition.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.pnlBudget.SuspendLayout()
        Me.pnlResult.SuspendLayout()
        Me.tbStatistic.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlResult)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnCondition
        '
        resources.ApplyResources(Me.pnCondition, "pnCondition")
        Me.pnCondition.Controls.Add(Me.grbCondition)
        Me.pnCondition.Name = "pnCondition"
        '
        'grbCondition
        '
        resources.ApplyResources(Me.grbCondition, "grbCondition")
        Me.grbCondition.Controls.Add(Me.TableLayoutPanel19)
        Me.grbCondition.Name = "grbCondition"
        Me.grbCondition.TabStop = False
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.lblLocation, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmblocation, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbVendor, 1, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.lblPatron, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbBudgetYear, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.pnlBudget, 2, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.btnSearch, 4, 5)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLocation.Name = "lblLocation"
        '
        'cmblocation
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmblocation, 3)
        Me.cmblocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmblocation, "cmblocation")
        Me.cmblocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmblocation.FormattingEnabled = True
        Me.cmblocation.Name = "cmblocation"
        Me.cmblocation.TabStop = False
        '
        'cmbVendor
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbVendor, 3)
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbVendor, "cmbVendor")
        Me.cmbVendor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbVendor.FormattingEnabled = True
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.TabStop = False
        '
        'lblPatron
        '
        resources.ApplyResources(Me.lblPatron, "lblPatron")
        Me.lblPatron.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPatron.Name = "lblPatron"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Name = "Label1"
        '
        'cmbBudgetYear
        '
        Me.cmbBudgetYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbBudgetYear, "cmbBudgetYear")
        Me.cmbBudgetYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBudgetYear.FormattingEnabled = True
        Me.cmbBudgetYear.Name = "cmbBudgetYear"
        Me.cmbBudgetYear.TabStop = False
        '
        'pnlBudget
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.pnlBudget, 4)
        Me.pnlBudget.Controls.Add(Me.lblBudget)
        Me.pnlBudget.Controls.Add(Me.cmbSearchBudget)
        resources.ApplyResources(Me.pnlBudget, "pnlBudget")
        Me.pnlBudget.Name = "pnlBudget"
        '
        'lblBudget
        '
        resources.ApplyResources(Me.lblBudget, "lblBudget")
        Me.lblBudget.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBudget.Name = "lblBudget"
        '
        'cmbSearchBudget
        '
        resources.ApplyResources(Me.cmbSearchBudget, "cmbSearchBudget")
        Me.cmbSearchBudget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchBudget.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSearchBudget.FormattingEnabled = True
        Me.cmbSearchBudget.Name = "cmbSearchBudget"
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlResult
        '
        resources.ApplyResources(Me.pnlResult, "pnlResult")
        Me.pnlResult.Controls.Add(Me.tbStatistic)
        Me.pnlResult.Name = "pnlResult"
        '
        'tbStatistic
        '
        Me.tbStatistic.Controls.Add(Me.TabPage1)
        Me.tbStatistic.Controls.Add(Me.TabPage2)
        Me.tbStatistic.Controls.Add(Me.TabPage3)
        Me.tbStatistic.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.tbStatistic, "tbStatistic")
        Me.tbStatistic.Name = "tbStatistic"
        Me.tbStatistic.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.pnCondition)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvSuggestion)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvSuggestion
        '
        Me.dgvSuggestion.AllowUserToAddRows = False
        Me.dgvSuggestion.AllowUserToDeleteRows = False
        Me.dgvSuggestion.AllowUserToOrderColumns = True
        Me.dgvSuggestion.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSuggestion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvSuggestion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSuggestion.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuggestion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSuggestion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSuggestion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColVDNAME, Me.ColAcqType, Me.ColQty, Me.ColRecpQty, Me.ColNoRecpQty, Me.ColAmount, Me.ColVDID})
        resources.ApplyResources(Me.dgvSuggestion, "dgvSuggestion")
        Me.dgvSuggestion.MultiSelect = False
        Me.dgvSuggestion.Name = "dgvSuggestion"
        Me.dgvSuggestion.ReadOnly = True
        Me.dgvSuggestion.RowHeadersVisible = False
        Me.dgvSuggestion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColVDNAME
        '
        Me.ColVDNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColVDNAME.DataPropertyName = "VDNAME"
        resources.ApplyResources(Me.ColVDNAME, "ColVDNAME")
        Me.ColVDNAME.Name = "ColVDNAME"
        Me.ColVDNAME.ReadOnly = True
        '
        'ColAcqType
        '
        resources.ApplyResources(Me.ColAcqType, "ColAcqType")
        Me.ColAcqType.Name = "ColAcqType"
        Me.ColAcqType.ReadOnly = True
        '
        'ColQty
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColQty.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColQty, "ColQty")
        Me.ColQty.Name = "ColQty"
        Me.ColQty.ReadOnly = True
        '
        'ColRecpQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColRecpQty.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColRecpQty, "ColRecpQty")
        Me.ColRecpQty.Name = "ColRecpQty"
        Me.ColRecpQty.ReadOnly = True
        '
        'ColNoRecpQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNoRecpQty.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNoRecpQty, "ColNoRecpQty")
        Me.ColNoRecpQty.Name = "ColNoRecpQty"
        Me.ColNoRecpQty.ReadOnly = True
        '
        'ColAmount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColAmount.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'ColVDID
        '
        resources.ApplyResources(Me.ColVDID, "ColVDID")
        Me.ColVDID.Name = "ColVDID"
        Me.ColVDID.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbPrint, Me.ToolStripButton3})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbSearch
        '
        Me.tsbSearch.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSearch.Image = My.Resources.Resources.Search32
        resources.ApplyResources(Me.tsbSearch, "tsbSearch")
        Me.tsbSearch.Name = "tsbSearch"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbPrint
        '
        Me.tsbPrint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrint.Image = My.Resources.Resources.Print32
        resources.ApplyResources(Me.tsbPrint, "tsbPrint")
        Me.tsbPrint.Name = "tsbPrint"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'FrmOrderStatistic
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmOrderStatistic"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnCondition.ResumeLayout(False)
        Me.pnCondition.PerformLayout()
        Me.grbCondition.ResumeLayout(False)
        Me.grbCondition.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.pnlBudget.ResumeLayout(False)
        Me.pnlBudget.PerformLayout()
        Me.pnlResult.ResumeLayout(False)
        Me.tbStatistic.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSuggestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnCondition As System.Windows.Forms.Panel
    Friend WithEvents grbCondition As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents cmblocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVendor As System.Windows.Forms.ComboBox
    Friend WithEvents lblPatron As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBudgetYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents cmbSearchBudget As System.Windows.Forms.ComboBox
    Friend WithEvents pnlResult As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvSuggestion As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBudget As System.Windows.Forms.Panel
    Friend WithEvents tbStatistic As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRecpQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNoRecpQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
