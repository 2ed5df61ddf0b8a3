<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSelectBudget2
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tgvBudget = New BelsaVik.TreeGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBalancetemp = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colupid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colapproveid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbudgetid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colparent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.tgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(796, 426)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(512, 20)
        Me.lblTitle.Text = "DlgSelectBudget2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 422)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รายการงบประมาณ"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tgvBudget)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Panel3.Location = New System.Drawing.Point(3, 23)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(786, 396)
        Me.Panel3.TabIndex = 5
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
        Me.tgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColName, Me.Colamount, Me.Colbalance, Me.Colbt, Me.Colupid, Me.Colcode, Me.Colunitid, Me.Colapproveid, Me.Colstatus, Me.Colbudgetid, Me.Colparent})
        Me.tgvBudget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tgvBudget.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.tgvBudget.ImageList = Nothing
        Me.tgvBudget.Location = New System.Drawing.Point(0, 39)
        Me.tgvBudget.MultiSelect = False
        Me.tgvBudget.Name = "tgvBudget"
        Me.tgvBudget.RowHeadersVisible = False
        Me.tgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tgvBudget.ShowLines = False
        Me.tgvBudget.Size = New System.Drawing.Size(786, 282)
        Me.tgvBudget.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 321)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(786, 75)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(786, 32)
        Me.Panel2.TabIndex = 6
        Me.Panel2.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 162.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 149.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblBalancetemp, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBalance, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAmount, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(151, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(635, 32)
        Me.TableLayoutPanel2.TabIndex = 0
        Me.TableLayoutPanel2.Visible = False
        '
        'lblBalancetemp
        '
        Me.lblBalancetemp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalancetemp.AutoSize = True
        Me.lblBalancetemp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblBalancetemp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBalancetemp.Location = New System.Drawing.Point(465, 0)
        Me.lblBalancetemp.Name = "lblBalancetemp"
        Me.lblBalancetemp.Size = New System.Drawing.Size(143, 32)
        Me.lblBalancetemp.TabIndex = 0
        Me.lblBalancetemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalance
        '
        Me.lblBalance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblBalance.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBalance.Location = New System.Drawing.Point(314, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(145, 32)
        Me.lblBalance.TabIndex = 0
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 32)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "รวม"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmount
        '
        Me.lblAmount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblAmount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAmount.Location = New System.Drawing.Point(152, 0)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(156, 32)
        Me.lblAmount.TabIndex = 0
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(650, 38)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 28)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(719, 38)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 28)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "ปิด"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblYear, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStatus, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(786, 39)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'lblYear
        '
        Me.lblYear.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblYear.AutoSize = True
        Me.lblYear.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblYear.Location = New System.Drawing.Point(3, 0)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(1, 39)
        Me.lblYear.TabIndex = 0
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStatus.Location = New System.Drawing.Point(9, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(774, 39)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.HeaderText = "งบประมาณ"
        Me.ColName.Name = "ColName"
        Me.ColName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colamount
        '
        Me.Colamount.HeaderText = "งบประมาณที่ได้รับ"
        Me.Colamount.Name = "Colamount"
        Me.Colamount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colamount.Width = 150
        '
        'Colbalance
        '
        Me.Colbalance.HeaderText = "งบคงเหลือ"
        Me.Colbalance.Name = "Colbalance"
        Me.Colbalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colbalance.Width = 150
        '
        'Colbt
        '
        Me.Colbt.HeaderText = "งบคงเหลือประมาณการ"
        Me.Colbt.Name = "Colbt"
        Me.Colbt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colbt.Width = 150
        '
        'Colupid
        '
        Me.Colupid.HeaderText = "upid"
        Me.Colupid.Name = "Colupid"
        Me.Colupid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colupid.Visible = False
        '
        'Colcode
        '
        Me.Colcode.HeaderText = "code"
        Me.Colcode.Name = "Colcode"
        Me.Colcode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colcode.Visible = False
        '
        'Colunitid
        '
        Me.Colunitid.HeaderText = "unitid"
        Me.Colunitid.Name = "Colunitid"
        Me.Colunitid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colunitid.Visible = False
        '
        'Colapproveid
        '
        Me.Colapproveid.HeaderText = "approveid"
        Me.Colapproveid.Name = "Colapproveid"
        Me.Colapproveid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colapproveid.Visible = False
        '
        'Colstatus
        '
        Me.Colstatus.HeaderText = "status"
        Me.Colstatus.Name = "Colstatus"
        Me.Colstatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colstatus.Visible = False
        '
        'Colbudgetid
        '
        Me.Colbudgetid.HeaderText = "budgetid"
        Me.Colbudgetid.Name = "Colbudgetid"
        Me.Colbudgetid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colbudgetid.Visible = False
        '
        'Colparent
        '
        Me.Colparent.HeaderText = "parent"
        Me.Colparent.Name = "Colparent"
        Me.Colparent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Colparent.Visible = False
        '
        'DlgSelectBudget2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "DlgSelectBudget2"
        Me.Text = "DlgSelectBudget2"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.tgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tgvBudget As BelsaVik.TreeGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBalancetemp As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colapproveid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbudgetid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colparent As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
