<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransac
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvTransac = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFORECASTCOST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAVAILABLEAMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACTUALCOST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACTUALBALANCE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btSearch = New System.Windows.Forms.Button()
        Me.lbBudgetUnit = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ckFilter = New System.Windows.Forms.CheckBox()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTransac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1311, 606)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(1054, 20)
        Me.lblTitle.Text = "Transaction"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.dgvTransac)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 143)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1301, 456)
        Me.Panel1.TabIndex = 3
        '
        'dgvTransac
        '
        Me.dgvTransac.AllowUserToAddRows = False
        Me.dgvTransac.AllowUserToDeleteRows = False
        Me.dgvTransac.AllowUserToResizeRows = False
        Me.dgvTransac.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTransac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTransac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTransac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColDateTime, Me.ColUnitID, Me.ColUnitName, Me.ColAction, Me.ColFORECASTCOST, Me.ColAVAILABLEAMOUNT, Me.ColACTUALCOST, Me.ColACTUALBALANCE})
        Me.dgvTransac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTransac.Location = New System.Drawing.Point(0, 0)
        Me.dgvTransac.MultiSelect = False
        Me.dgvTransac.Name = "dgvTransac"
        Me.dgvTransac.ReadOnly = True
        Me.dgvTransac.RowHeadersVisible = False
        Me.dgvTransac.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTransac.Size = New System.Drawing.Size(1301, 456)
        Me.dgvTransac.TabIndex = 0
        '
        'ColNo
        '
        Me.ColNo.HeaderText = "No"
        Me.ColNo.MinimumWidth = 30
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 30
        '
        'ColDateTime
        '
        Me.ColDateTime.HeaderText = "Date"
        Me.ColDateTime.MinimumWidth = 165
        Me.ColDateTime.Name = "ColDateTime"
        Me.ColDateTime.ReadOnly = True
        Me.ColDateTime.Width = 165
        '
        'ColUnitID
        '
        Me.ColUnitID.HeaderText = "UNITID"
        Me.ColUnitID.MinimumWidth = 100
        Me.ColUnitID.Name = "ColUnitID"
        Me.ColUnitID.ReadOnly = True
        Me.ColUnitID.Visible = False
        '
        'ColUnitName
        '
        Me.ColUnitName.HeaderText = "UnitName"
        Me.ColUnitName.MinimumWidth = 150
        Me.ColUnitName.Name = "ColUnitName"
        Me.ColUnitName.ReadOnly = True
        Me.ColUnitName.Width = 150
        '
        'ColAction
        '
        Me.ColAction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAction.HeaderText = "Action"
        Me.ColAction.MinimumWidth = 100
        Me.ColAction.Name = "ColAction"
        Me.ColAction.ReadOnly = True
        '
        'ColFORECASTCOST
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColFORECASTCOST.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColFORECASTCOST.HeaderText = "FORECAST COST"
        Me.ColFORECASTCOST.MinimumWidth = 100
        Me.ColFORECASTCOST.Name = "ColFORECASTCOST"
        Me.ColFORECASTCOST.ReadOnly = True
        '
        'ColAVAILABLEAMOUNT
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColAVAILABLEAMOUNT.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColAVAILABLEAMOUNT.HeaderText = "AVAILABLE AMOUNT"
        Me.ColAVAILABLEAMOUNT.MinimumWidth = 100
        Me.ColAVAILABLEAMOUNT.Name = "ColAVAILABLEAMOUNT"
        Me.ColAVAILABLEAMOUNT.ReadOnly = True
        '
        'ColACTUALCOST
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColACTUALCOST.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColACTUALCOST.HeaderText = "  ACTUAL   COST"
        Me.ColACTUALCOST.MinimumWidth = 100
        Me.ColACTUALCOST.Name = "ColACTUALCOST"
        Me.ColACTUALCOST.ReadOnly = True
        '
        'ColACTUALBALANCE
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColACTUALBALANCE.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColACTUALBALANCE.HeaderText = "ACTUAL BALANCE"
        Me.ColACTUALBALANCE.MinimumWidth = 100
        Me.ColACTUALBALANCE.Name = "ColACTUALBALANCE"
        Me.ColACTUALBALANCE.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxFilter, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1307, 602)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gbxFilter
        '
        Me.gbxFilter.Controls.Add(Me.TableLayoutPanel2)
        Me.gbxFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFilter.Enabled = False
        Me.gbxFilter.Location = New System.Drawing.Point(3, 48)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.Size = New System.Drawing.Size(1301, 89)
        Me.gbxFilter.TabIndex = 4
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "สืบค้น"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dtpFrom, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpTo, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btSearch, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbBudgetUnit, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1295, 67)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(78, 35)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(173, 23)
        Me.dtpFrom.TabIndex = 7
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(466, 35)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(285, 35)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(175, 23)
        Me.dtpTo.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(257, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 35)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ถึง"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 35)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ช่วงเวลา"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 32)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "BudgetUnit"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btSearch
        '
        Me.btSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btSearch.Image = My.Resources.Resources.View16
        Me.btSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btSearch.Location = New System.Drawing.Point(78, 3)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(173, 26)
        Me.btSearch.TabIndex = 12
        Me.btSearch.Text = "Select"
        Me.btSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'lbBudgetUnit
        '
        Me.lbBudgetUnit.AutoSize = True
        Me.lbBudgetUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBudgetUnit.Location = New System.Drawing.Point(285, 0)
        Me.lbBudgetUnit.Name = "lbBudgetUnit"
        Me.lbBudgetUnit.Size = New System.Drawing.Size(175, 32)
        Me.lbBudgetUnit.TabIndex = 13
        Me.lbBudgetUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ckFilter)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(1301, 29)
        Me.Panel2.TabIndex = 5
        '
        'ckFilter
        '
        Me.ckFilter.AutoSize = True
        Me.ckFilter.Location = New System.Drawing.Point(13, 5)
        Me.ckFilter.Name = "ckFilter"
        Me.ckFilter.Size = New System.Drawing.Size(59, 20)
        Me.ckFilter.TabIndex = 1
        Me.ckFilter.Text = "สืบค้น"
        Me.ckFilter.UseVisualStyleBackColor = True
        '
        'frmTransac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1315, 630)
        Me.Name = "frmTransac"
        Me.Text = "Transaction"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvTransac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ckFilter As System.Windows.Forms.CheckBox
    Friend WithEvents dgvTransac As System.Windows.Forms.DataGridView
    Friend WithEvents btSearch As System.Windows.Forms.Button
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFORECASTCOST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAVAILABLEAMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACTUALCOST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACTUALBALANCE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbBudgetUnit As System.Windows.Forms.Label
End Class
