<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSelectBudgetUnit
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.blTotalAmount = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbExpire = New System.Windows.Forms.Label()
        Me.lbAmountOver = New System.Windows.Forms.Label()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.dgvBudgetUnit = New System.Windows.Forms.DataGridView()
        Me.ColimgState = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBudgetID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAvailableBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColActualBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpire = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmountOver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvBudgetUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(665, 305)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(408, 20)
        Me.lblTitle.Text = "หน่วยงบประมาณ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvBudgetUnit, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(661, 301)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.blTotalAmount)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(655, 29)
        Me.Panel1.TabIndex = 0
        '
        'blTotalAmount
        '
        Me.blTotalAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.blTotalAmount.Location = New System.Drawing.Point(0, 0)
        Me.blTotalAmount.Name = "blTotalAmount"
        Me.blTotalAmount.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.blTotalAmount.Size = New System.Drawing.Size(655, 29)
        Me.blTotalAmount.TabIndex = 0
        Me.blTotalAmount.Text = "Total Amount {0} Baht"
        Me.blTotalAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 269)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(655, 29)
        Me.Panel2.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lbExpire, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbAmountOver, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(15, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(371, 23)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'lbExpire
        '
        Me.lbExpire.AutoSize = True
        Me.lbExpire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbExpire.Location = New System.Drawing.Point(14, 0)
        Me.lbExpire.Name = "lbExpire"
        Me.lbExpire.Size = New System.Drawing.Size(354, 23)
        Me.lbExpire.TabIndex = 0
        Me.lbExpire.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbAmountOver
        '
        Me.lbAmountOver.AutoSize = True
        Me.lbAmountOver.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbAmountOver.Location = New System.Drawing.Point(3, 0)
        Me.lbAmountOver.Name = "lbAmountOver"
        Me.lbAmountOver.Size = New System.Drawing.Size(1, 23)
        Me.lbAmountOver.TabIndex = 0
        Me.lbAmountOver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(561, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cencel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(470, 3)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'dgvBudgetUnit
        '
        Me.dgvBudgetUnit.AllowUserToAddRows = False
        Me.dgvBudgetUnit.AllowUserToDeleteRows = False
        Me.dgvBudgetUnit.AllowUserToResizeRows = False
        Me.dgvBudgetUnit.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudgetUnit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBudgetUnit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBudgetUnit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColimgState, Me.ColBudgetID, Me.ColBudgetName, Me.ColUnitID, Me.ColUnitName, Me.ColAvailableBalance, Me.ColActualBalance, Me.ColExpire, Me.ColAmountOver})
        Me.dgvBudgetUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBudgetUnit.Location = New System.Drawing.Point(3, 48)
        Me.dgvBudgetUnit.MultiSelect = False
        Me.dgvBudgetUnit.Name = "dgvBudgetUnit"
        Me.dgvBudgetUnit.ReadOnly = True
        Me.dgvBudgetUnit.RowHeadersVisible = False
        Me.dgvBudgetUnit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBudgetUnit.Size = New System.Drawing.Size(655, 215)
        Me.dgvBudgetUnit.TabIndex = 1
        '
        'ColimgState
        '
        Me.ColimgState.HeaderText = ""
        Me.ColimgState.MinimumWidth = 30
        Me.ColimgState.Name = "ColimgState"
        Me.ColimgState.ReadOnly = True
        Me.ColimgState.Width = 30
        '
        'ColBudgetID
        '
        Me.ColBudgetID.HeaderText = "BudgetID"
        Me.ColBudgetID.Name = "ColBudgetID"
        Me.ColBudgetID.ReadOnly = True
        Me.ColBudgetID.Visible = False
        '
        'ColBudgetName
        '
        Me.ColBudgetName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBudgetName.HeaderText = "Budget"
        Me.ColBudgetName.Name = "ColBudgetName"
        Me.ColBudgetName.ReadOnly = True
        '
        'ColUnitID
        '
        Me.ColUnitID.HeaderText = "UnitID"
        Me.ColUnitID.Name = "ColUnitID"
        Me.ColUnitID.ReadOnly = True
        Me.ColUnitID.Visible = False
        '
        'ColUnitName
        '
        Me.ColUnitName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColUnitName.HeaderText = "Unit"
        Me.ColUnitName.Name = "ColUnitName"
        Me.ColUnitName.ReadOnly = True
        '
        'ColAvailableBalance
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColAvailableBalance.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColAvailableBalance.HeaderText = "Available Balance"
        Me.ColAvailableBalance.MinimumWidth = 110
        Me.ColAvailableBalance.Name = "ColAvailableBalance"
        Me.ColAvailableBalance.ReadOnly = True
        Me.ColAvailableBalance.Width = 110
        '
        'ColActualBalance
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColActualBalance.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColActualBalance.HeaderText = "Actual Balance"
        Me.ColActualBalance.MinimumWidth = 110
        Me.ColActualBalance.Name = "ColActualBalance"
        Me.ColActualBalance.ReadOnly = True
        Me.ColActualBalance.Visible = False
        Me.ColActualBalance.Width = 110
        '
        'ColExpire
        '
        Me.ColExpire.HeaderText = "Expire"
        Me.ColExpire.Name = "ColExpire"
        Me.ColExpire.ReadOnly = True
        Me.ColExpire.Visible = False
        '
        'ColAmountOver
        '
        Me.ColAmountOver.HeaderText = "Amount"
        Me.ColAmountOver.Name = "ColAmountOver"
        Me.ColAmountOver.ReadOnly = True
        Me.ColAmountOver.Visible = False
        '
        'DlgSelectBudgetUnit
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(669, 329)
        Me.MaximizeBox = False
        Me.Name = "DlgSelectBudgetUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "หน่วยงบประมาณ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvBudgetUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents blTotalAmount As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents dgvBudgetUnit As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbExpire As System.Windows.Forms.Label
    Friend WithEvents lbAmountOver As System.Windows.Forms.Label
    Friend WithEvents ColimgState As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBudgetID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudgetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvailableBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColActualBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpire As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmountOver As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
