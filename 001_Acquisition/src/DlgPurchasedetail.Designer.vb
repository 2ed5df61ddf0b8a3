<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPurchaseDetail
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbUnitPur = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btPreview = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbAcqRecord = New System.Windows.Forms.Label()
        Me.dgvTotalPurchase = New System.Windows.Forms.DataGridView()
        Me.ColUnitPurchase = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColBGUnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBudgetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAvailableBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColActualBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreviewUnit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbxNote = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTotalPurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(909, 563)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(652, 20)
        Me.lblTitle.Text = "รายละเอียดการจัดซื้อ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvTotalPurchase, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(905, 559)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbUnitPur)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(899, 19)
        Me.Panel2.TabIndex = 1
        '
        'lbUnitPur
        '
        Me.lbUnitPur.BackColor = System.Drawing.Color.White
        Me.lbUnitPur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbUnitPur.Location = New System.Drawing.Point(0, 0)
        Me.lbUnitPur.Name = "lbUnitPur"
        Me.lbUnitPur.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbUnitPur.Size = New System.Drawing.Size(899, 19)
        Me.lbUnitPur.TabIndex = 1
        Me.lbUnitPur.Text = "Budget Unit {0} Units"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btCancel)
        Me.Panel3.Controls.Add(Me.btPreview)
        Me.Panel3.Controls.Add(Me.btOk)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 527)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(899, 29)
        Me.Panel3.TabIndex = 2
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(793, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btPreview
        '
        Me.btPreview.Location = New System.Drawing.Point(608, 3)
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(75, 23)
        Me.btPreview.TabIndex = 0
        Me.btPreview.Text = "Preview"
        Me.btPreview.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(697, 3)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "OK"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbAcqRecord)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(899, 19)
        Me.Panel1.TabIndex = 0
        '
        'lbAcqRecord
        '
        Me.lbAcqRecord.BackColor = System.Drawing.Color.White
        Me.lbAcqRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbAcqRecord.Location = New System.Drawing.Point(0, 0)
        Me.lbAcqRecord.Name = "lbAcqRecord"
        Me.lbAcqRecord.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbAcqRecord.Size = New System.Drawing.Size(899, 19)
        Me.lbAcqRecord.TabIndex = 0
        Me.lbAcqRecord.Text = "Acqrecord {0} Records"
        '
        'dgvTotalPurchase
        '
        Me.dgvTotalPurchase.AllowUserToAddRows = False
        Me.dgvTotalPurchase.AllowUserToDeleteRows = False
        Me.dgvTotalPurchase.AllowUserToResizeRows = False
        Me.dgvTotalPurchase.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTotalPurchase.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTotalPurchase.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTotalPurchase.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColUnitPurchase, Me.ColBGUnitID, Me.ColBudgetName, Me.ColUnitName, Me.ColTotalAmount, Me.ColAvailableBalance, Me.ColActualBalance, Me.ColPreviewUnit})
        Me.dgvTotalPurchase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTotalPurchase.Location = New System.Drawing.Point(3, 63)
        Me.dgvTotalPurchase.MultiSelect = False
        Me.dgvTotalPurchase.Name = "dgvTotalPurchase"
        Me.dgvTotalPurchase.ReadOnly = True
        Me.dgvTotalPurchase.RowHeadersVisible = False
        Me.dgvTotalPurchase.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTotalPurchase.Size = New System.Drawing.Size(899, 388)
        Me.dgvTotalPurchase.TabIndex = 3
        '
        'ColUnitPurchase
        '
        Me.ColUnitPurchase.HeaderText = ""
        Me.ColUnitPurchase.MinimumWidth = 30
        Me.ColUnitPurchase.Name = "ColUnitPurchase"
        Me.ColUnitPurchase.ReadOnly = True
        Me.ColUnitPurchase.Width = 30
        '
        'ColBGUnitID
        '
        Me.ColBGUnitID.HeaderText = "BGUnitID"
        Me.ColBGUnitID.Name = "ColBGUnitID"
        Me.ColBGUnitID.ReadOnly = True
        Me.ColBGUnitID.Visible = False
        '
        'ColBudgetName
        '
        Me.ColBudgetName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColBudgetName.HeaderText = "Budget"
        Me.ColBudgetName.Name = "ColBudgetName"
        Me.ColBudgetName.ReadOnly = True
        '
        'ColUnitName
        '
        Me.ColUnitName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColUnitName.HeaderText = "Unit"
        Me.ColUnitName.Name = "ColUnitName"
        Me.ColUnitName.ReadOnly = True
        '
        'ColTotalAmount
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTotalAmount.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColTotalAmount.HeaderText = "Total Amount"
        Me.ColTotalAmount.MinimumWidth = 100
        Me.ColTotalAmount.Name = "ColTotalAmount"
        Me.ColTotalAmount.ReadOnly = True
        '
        'ColAvailableBalance
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColAvailableBalance.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColAvailableBalance.HeaderText = "Available Balance"
        Me.ColAvailableBalance.MinimumWidth = 100
        Me.ColAvailableBalance.Name = "ColAvailableBalance"
        Me.ColAvailableBalance.ReadOnly = True
        '
        'ColActualBalance
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColActualBalance.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColActualBalance.HeaderText = "Actual Balance"
        Me.ColActualBalance.MinimumWidth = 100
        Me.ColActualBalance.Name = "ColActualBalance"
        Me.ColActualBalance.ReadOnly = True
        '
        'ColPreviewUnit
        '
        Me.ColPreviewUnit.HeaderText = ""
        Me.ColPreviewUnit.MinimumWidth = 30
        Me.ColPreviewUnit.Name = "ColPreviewUnit"
        Me.ColPreviewUnit.ReadOnly = True
        Me.ColPreviewUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPreviewUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColPreviewUnit.Width = 30
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.46496!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.53504!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 457)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(899, 64)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tbxNote)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(168, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 0, 10, 10)
        Me.Panel4.Size = New System.Drawing.Size(728, 58)
        Me.Panel4.TabIndex = 0
        '
        'tbxNote
        '
        Me.tbxNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxNote.Location = New System.Drawing.Point(0, 0)
        Me.tbxNote.Multiline = True
        Me.tbxNote.Name = "tbxNote"
        Me.tbxNote.Size = New System.Drawing.Size(718, 48)
        Me.tbxNote.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 64)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Note"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DlgPurchaseDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(913, 587)
        Me.Name = "DlgPurchaseDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายละเอียดการจัดซื้อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvTotalPurchase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbUnitPur As System.Windows.Forms.Label
    Friend WithEvents lbAcqRecord As System.Windows.Forms.Label
    Friend WithEvents dgvTotalPurchase As System.Windows.Forms.DataGridView
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents btPreview As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tbxNote As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColUnitPurchase As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColBGUnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBudgetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvailableBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColActualBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreviewUnit As System.Windows.Forms.DataGridViewImageColumn
End Class
