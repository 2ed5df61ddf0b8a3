<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetBudget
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
    'Do not modify it Using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PlMain = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tspControl = New System.Windows.Forms.ToolStrip()
        Me.SBaddBudget = New System.Windows.Forms.ToolStripButton()
        Me.SBEditBudget = New System.Windows.Forms.ToolStripButton()
        Me.DgvBudget = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBudgetID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpenDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpenTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCloseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCloseTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatusName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColViewUnit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.PlMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tspControl.SuspendLayout()
        CType(Me.DgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBackground.Controls.Add(Me.PlMain)
        Me.pnlBackground.Size = New System.Drawing.Size(1058, 575)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(801, 20)
        Me.lblTitle.Text = "ตั้งค่างบประมาณ"
        '
        'PlMain
        '
        Me.PlMain.Controls.Add(Me.TableLayoutPanel1)
        Me.PlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlMain.Location = New System.Drawing.Point(2, 2)
        Me.PlMain.Name = "PlMain"
        Me.PlMain.Size = New System.Drawing.Size(1052, 569)
        Me.PlMain.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tspControl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DgvBudget, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1052, 569)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tspControl
        '
        Me.tspControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tspControl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspControl.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SBaddBudget, Me.SBEditBudget})
        Me.tspControl.Location = New System.Drawing.Point(0, 0)
        Me.tspControl.Name = "tspControl"
        Me.tspControl.Size = New System.Drawing.Size(1052, 44)
        Me.tspControl.TabIndex = 14
        '
        'SBaddBudget
        '
        Me.SBaddBudget.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SBaddBudget.ForeColor = System.Drawing.Color.DimGray
        Me.SBaddBudget.Image = My.Resources.Resources.Add32
        Me.SBaddBudget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBaddBudget.Name = "SBaddBudget"
        Me.SBaddBudget.Size = New System.Drawing.Size(41, 41)
        Me.SBaddBudget.Text = "เพิ่มงบ"
        Me.SBaddBudget.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SBEditBudget
        '
        Me.SBEditBudget.ForeColor = System.Drawing.Color.DimGray
        Me.SBEditBudget.Image = My.Resources.Resources.Edit32
        Me.SBEditBudget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBEditBudget.Name = "SBEditBudget"
        Me.SBEditBudget.Size = New System.Drawing.Size(48, 43)
        Me.SBEditBudget.Text = "แก้ไขงบ"
        Me.SBEditBudget.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SBEditBudget.Visible = False
        '
        'DgvBudget
        '
        Me.DgvBudget.AllowUserToAddRows = False
        Me.DgvBudget.AllowUserToDeleteRows = False
        Me.DgvBudget.AllowUserToResizeRows = False
        Me.DgvBudget.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColBudgetID, Me.ColBudgetCode, Me.ColBudgetName, Me.ColOpenDate, Me.ColOpenTime, Me.ColCloseDate, Me.ColCloseTime, Me.ColStatus, Me.ColStatusName, Me.ColEdit, Me.ColViewUnit})
        Me.DgvBudget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvBudget.Location = New System.Drawing.Point(3, 49)
        Me.DgvBudget.MultiSelect = False
        Me.DgvBudget.Name = "DgvBudget"
        Me.DgvBudget.ReadOnly = True
        Me.DgvBudget.RowHeadersVisible = False
        Me.DgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvBudget.Size = New System.Drawing.Size(1046, 517)
        Me.DgvBudget.TabIndex = 15
        '
        'ColCheck
        '
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        Me.ColCheck.Width = 30
        '
        'ColBudgetID
        '
        Me.ColBudgetID.HeaderText = "BudgetID"
        Me.ColBudgetID.Name = "ColBudgetID"
        Me.ColBudgetID.ReadOnly = True
        Me.ColBudgetID.Visible = False
        '
        'ColBudgetCode
        '
        Me.ColBudgetCode.HeaderText = "BudgetCode"
        Me.ColBudgetCode.MinimumWidth = 50
        Me.ColBudgetCode.Name = "ColBudgetCode"
        Me.ColBudgetCode.ReadOnly = True
        '
        'ColBudgetName
        '
        Me.ColBudgetName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBudgetName.HeaderText = "BudgetName"
        Me.ColBudgetName.MinimumWidth = 50
        Me.ColBudgetName.Name = "ColBudgetName"
        Me.ColBudgetName.ReadOnly = True
        '
        'ColOpenDate
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOpenDate.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColOpenDate.HeaderText = "OpenDate"
        Me.ColOpenDate.MinimumWidth = 100
        Me.ColOpenDate.Name = "ColOpenDate"
        Me.ColOpenDate.ReadOnly = True
        '
        'ColOpenTime
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOpenTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColOpenTime.HeaderText = "OpenTime"
        Me.ColOpenTime.MinimumWidth = 100
        Me.ColOpenTime.Name = "ColOpenTime"
        Me.ColOpenTime.ReadOnly = True
        '
        'ColCloseDate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCloseDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCloseDate.HeaderText = "CloseDate"
        Me.ColCloseDate.MinimumWidth = 100
        Me.ColCloseDate.Name = "ColCloseDate"
        Me.ColCloseDate.ReadOnly = True
        '
        'ColCloseTime
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCloseTime.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCloseTime.HeaderText = "CloseTime"
        Me.ColCloseTime.MinimumWidth = 100
        Me.ColCloseTime.Name = "ColCloseTime"
        Me.ColCloseTime.ReadOnly = True
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "StatusID"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        Me.ColStatus.Visible = False
        '
        'ColStatusName
        '
        Me.ColStatusName.HeaderText = "Status"
        Me.ColStatusName.Name = "ColStatusName"
        Me.ColStatusName.ReadOnly = True
        '
        'ColEdit
        '
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.MinimumWidth = 40
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ReadOnly = True
        Me.ColEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEdit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColEdit.Width = 40
        '
        'ColViewUnit
        '
        Me.ColViewUnit.HeaderText = ""
        Me.ColViewUnit.MinimumWidth = 40
        Me.ColViewUnit.Name = "ColViewUnit"
        Me.ColViewUnit.ReadOnly = True
        Me.ColViewUnit.Width = 40
        '
        'FrmSetBudget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1062, 599)
        Me.Name = "FrmSetBudget"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่างบประมาณ"
        Me.pnlBackground.ResumeLayout(False)
        Me.PlMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tspControl.ResumeLayout(False)
        Me.tspControl.PerformLayout()
        CType(Me.DgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PlMain As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tspControl As System.Windows.Forms.ToolStrip
    Friend WithEvents SBaddBudget As System.Windows.Forms.ToolStripButton
    Friend WithEvents DgvBudget As System.Windows.Forms.DataGridView
    Friend WithEvents SBEditBudget As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBudgetID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudgetCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudgetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpenDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpenTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCloseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCloseTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatusName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColViewUnit As System.Windows.Forms.DataGridViewImageColumn
End Class
