<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBudgetHistory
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBudgetHistory))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbHistory = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvBudget = New System.Windows.Forms.DataGridView()
        Me.ColNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colactdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrealamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrealbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltempamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltempbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDOC = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Colacttime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitnamethai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancetemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancestart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBUDGETID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colofficerid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbBib = New System.Windows.Forms.ToolStripButton()
        Me.tsbItem = New System.Windows.Forms.ToolStripButton()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.grbSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.cmbBudget = New System.Windows.Forms.ComboBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBudget = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.grbHistory.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.grbSearch.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbHistory)
        Me.pnlBackground.Controls.Add(Me.pnlSearch)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbHistory
        '
        Me.grbHistory.Controls.Add(Me.Panel1)
        Me.grbHistory.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.grbHistory, "grbHistory")
        Me.grbHistory.Name = "grbHistory"
        Me.grbHistory.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvBudget)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvBudget
        '
        Me.dgvBudget.AllowUserToAddRows = False
        Me.dgvBudget.AllowUserToDeleteRows = False
        Me.dgvBudget.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBudget.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvBudget, "dgvBudget")
        Me.dgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo2, Me.Colactdate, Me.Colnote, Me.Colrealamount, Me.Colrealbalance, Me.Coltempamount, Me.Coltempbalance, Me.ColDOC, Me.Colacttime, Me.Colunitnamethai, Me.Colbalancetemp, Me.Colunitid, Me.Colbalancestart, Me.ColBUDGETID2, Me.Colofficerid, Me.ColBib, Me.ColItem})
        Me.dgvBudget.MultiSelect = False
        Me.dgvBudget.Name = "dgvBudget"
        Me.dgvBudget.ReadOnly = True
        Me.dgvBudget.RowHeadersVisible = False
        Me.dgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo2.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo2.Frozen = True
        resources.ApplyResources(Me.ColNo2, "ColNo2")
        Me.ColNo2.Name = "ColNo2"
        Me.ColNo2.ReadOnly = True
        '
        'Colactdate
        '
        Me.Colactdate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colactdate.DataPropertyName = "ACQTSTDATE"
        resources.ApplyResources(Me.Colactdate, "Colactdate")
        Me.Colactdate.Name = "Colactdate"
        Me.Colactdate.ReadOnly = True
        '
        'Colnote
        '
        Me.Colnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colnote.DataPropertyName = "note"
        resources.ApplyResources(Me.Colnote, "Colnote")
        Me.Colnote.Name = "Colnote"
        Me.Colnote.ReadOnly = True
        '
        'Colrealamount
        '
        Me.Colrealamount.DataPropertyName = "realamount"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Colrealamount.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Colrealamount, "Colrealamount")
        Me.Colrealamount.Name = "Colrealamount"
        Me.Colrealamount.ReadOnly = True
        '
        'Colrealbalance
        '
        Me.Colrealbalance.DataPropertyName = "realbalance"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Colrealbalance.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Colrealbalance, "Colrealbalance")
        Me.Colrealbalance.Name = "Colrealbalance"
        Me.Colrealbalance.ReadOnly = True
        '
        'Coltempamount
        '
        Me.Coltempamount.DataPropertyName = "tempamount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Coltempamount.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Coltempamount, "Coltempamount")
        Me.Coltempamount.Name = "Coltempamount"
        Me.Coltempamount.ReadOnly = True
        '
        'Coltempbalance
        '
        Me.Coltempbalance.DataPropertyName = "tempbalance"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Coltempbalance.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Coltempbalance, "Coltempbalance")
        Me.Coltempbalance.Name = "Coltempbalance"
        Me.Coltempbalance.ReadOnly = True
        '
        'ColDOC
        '
        Me.ColDOC.DataPropertyName = "ACQTSTDOCNO"
        resources.ApplyResources(Me.ColDOC, "ColDOC")
        Me.ColDOC.Name = "ColDOC"
        Me.ColDOC.ReadOnly = True
        '
        'Colacttime
        '
        Me.Colacttime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colacttime.DataPropertyName = "ACQTSTtime"
        resources.ApplyResources(Me.Colacttime, "Colacttime")
        Me.Colacttime.Name = "Colacttime"
        Me.Colacttime.ReadOnly = True
        '
        'Colunitnamethai
        '
        Me.Colunitnamethai.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colunitnamethai.DataPropertyName = "unitnamethai"
        resources.ApplyResources(Me.Colunitnamethai, "Colunitnamethai")
        Me.Colunitnamethai.Name = "Colunitnamethai"
        Me.Colunitnamethai.ReadOnly = True
        '
        'Colbalancetemp
        '
        Me.Colbalancetemp.DataPropertyName = "balancetemp"
        resources.ApplyResources(Me.Colbalancetemp, "Colbalancetemp")
        Me.Colbalancetemp.Name = "Colbalancetemp"
        Me.Colbalancetemp.ReadOnly = True
        '
        'Colunitid
        '
        resources.ApplyResources(Me.Colunitid, "Colunitid")
        Me.Colunitid.Name = "Colunitid"
        Me.Colunitid.ReadOnly = True
        '
        'Colbalancestart
        '
        Me.Colbalancestart.DataPropertyName = "balancestart"
        resources.ApplyResources(Me.Colbalancestart, "Colbalancestart")
        Me.Colbalancestart.Name = "Colbalancestart"
        Me.Colbalancestart.ReadOnly = True
        '
        'ColBUDGETID2
        '
        Me.ColBUDGETID2.DataPropertyName = "BUDGETID"
        resources.ApplyResources(Me.ColBUDGETID2, "ColBUDGETID2")
        Me.ColBUDGETID2.Name = "ColBUDGETID2"
        Me.ColBUDGETID2.ReadOnly = True
        '
        'Colofficerid
        '
        Me.Colofficerid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colofficerid.DataPropertyName = "officerid"
        resources.ApplyResources(Me.Colofficerid, "Colofficerid")
        Me.Colofficerid.Name = "Colofficerid"
        Me.Colofficerid.ReadOnly = True
        '
        'ColBib
        '
        resources.ApplyResources(Me.ColBib, "ColBib")
        Me.ColBib.Name = "ColBib"
        Me.ColBib.ReadOnly = True
        '
        'ColItem
        '
        resources.ApplyResources(Me.ColItem, "ColItem")
        Me.ColItem.Name = "ColItem"
        Me.ColItem.ReadOnly = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbPrint, Me.tsbBib, Me.tsbItem})
        Me.ToolStrip2.Name = "ToolStrip2"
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
        'tsbBib
        '
        Me.tsbBib.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbBib, "tsbBib")
        Me.tsbBib.Name = "tsbBib"
        '
        'tsbItem
        '
        Me.tsbItem.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbItem, "tsbItem")
        Me.tsbItem.Name = "tsbItem"
        '
        'pnlSearch
        '
        resources.ApplyResources(Me.pnlSearch, "pnlSearch")
        Me.pnlSearch.Controls.Add(Me.grbSearch)
        Me.pnlSearch.Name = "pnlSearch"
        '
        'grbSearch
        '
        resources.ApplyResources(Me.grbSearch, "grbSearch")
        Me.grbSearch.Controls.Add(Me.TableLayoutPanel2)
        Me.grbSearch.Name = "grbSearch"
        Me.grbSearch.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblSearch, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpFrom, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpTo, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbYear, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbBudget, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSelect, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBudget, 2, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblSearch
        '
        resources.ApplyResources(Me.lblSearch, "lblSearch")
        Me.lblSearch.Name = "lblSearch"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dtpFrom
        '
        resources.ApplyResources(Me.dtpFrom, "dtpFrom")
        Me.dtpFrom.Name = "dtpFrom"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dtpTo
        '
        resources.ApplyResources(Me.dtpTo, "dtpTo")
        Me.dtpTo.Name = "dtpTo"
        '
        'cmbYear
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbYear, 4)
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.FormattingEnabled = True
        resources.ApplyResources(Me.cmbYear, "cmbYear")
        Me.cmbYear.Name = "cmbYear"
        '
        'cmbBudget
        '
        Me.cmbBudget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBudget.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBudget, "cmbBudget")
        Me.cmbBudget.Name = "cmbBudget"
        '
        'btnSelect
        '
        Me.btnSelect.Image = My.Resources.Resources.View16
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblBudget
        '
        resources.ApplyResources(Me.lblBudget, "lblBudget")
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblBudget, 5)
        Me.lblBudget.Name = "lblBudget"
        '
        'FrmBudgetHistory
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmBudgetHistory"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.grbHistory.ResumeLayout(False)
        Me.grbHistory.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.grbSearch.ResumeLayout(False)
        Me.grbSearch.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbHistory As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents dgvBudget As System.Windows.Forms.DataGridView
    Friend WithEvents grbSearch As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmbBudget As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tsbBib As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colactdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrealamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrealbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltempamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltempbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDOC As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Colacttime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitnamethai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancetemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancestart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBUDGETID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colofficerid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBib As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItem As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
