<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExceptInsure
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
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.collcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colllocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colllocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPTType = New System.Windows.Forms.DataGridView()
        Me.colPTTypeCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPTTypename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPTTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtNotExcept = New System.Windows.Forms.RadioButton()
        Me.rbtExcept = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPTType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(489, 481)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(268, 20)
        Me.lblTitle.Text = "การละเว้นค่ามัดจำ"
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToOrderColumns = True
        Me.dgvLocation.AllowUserToResizeRows = False
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collcheck, Me.colllocationname, Me.colllocationid})
        Me.dgvLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLocation.Location = New System.Drawing.Point(0, 0)
        Me.dgvLocation.Name = "dgvLocation"
        Me.dgvLocation.RowHeadersVisible = False
        Me.dgvLocation.Size = New System.Drawing.Size(479, 176)
        Me.dgvLocation.TabIndex = 0
        '
        'collcheck
        '
        Me.collcheck.HeaderText = ""
        Me.collcheck.Name = "collcheck"
        Me.collcheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.collcheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.collcheck.Width = 30
        '
        'colllocationname
        '
        Me.colllocationname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colllocationname.HeaderText = "สาขา"
        Me.colllocationname.Name = "colllocationname"
        '
        'colllocationid
        '
        Me.colllocationid.HeaderText = ""
        Me.colllocationid.Name = "colllocationid"
        Me.colllocationid.Visible = False
        '
        'dgvPTType
        '
        Me.dgvPTType.AllowUserToAddRows = False
        Me.dgvPTType.AllowUserToDeleteRows = False
        Me.dgvPTType.AllowUserToOrderColumns = True
        Me.dgvPTType.AllowUserToResizeRows = False
        Me.dgvPTType.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPTType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPTType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPTTypeCheck, Me.colPTTypename, Me.colPTTypeID})
        Me.dgvPTType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPTType.Location = New System.Drawing.Point(0, 0)
        Me.dgvPTType.Name = "dgvPTType"
        Me.dgvPTType.RowHeadersVisible = False
        Me.dgvPTType.Size = New System.Drawing.Size(479, 175)
        Me.dgvPTType.TabIndex = 1
        '
        'colPTTypeCheck
        '
        Me.colPTTypeCheck.HeaderText = ""
        Me.colPTTypeCheck.Name = "colPTTypeCheck"
        Me.colPTTypeCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPTTypeCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colPTTypeCheck.Width = 30
        '
        'colPTTypename
        '
        Me.colPTTypename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPTTypename.HeaderText = "ประเภทสมาชิก"
        Me.colPTTypename.Name = "colPTTypename"
        '
        'colPTTypeID
        '
        Me.colPTTypeID.HeaderText = ""
        Me.colPTTypeID.Name = "colPTTypeID"
        Me.colPTTypeID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "สถานะ"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(123, 43)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtNotExcept)
        Me.Panel1.Controls.Add(Me.rbtExcept)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 401)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 78)
        Me.Panel1.TabIndex = 5
        '
        'rbtNotExcept
        '
        Me.rbtNotExcept.AutoSize = True
        Me.rbtNotExcept.Checked = True
        Me.rbtNotExcept.Location = New System.Drawing.Point(194, 9)
        Me.rbtNotExcept.Name = "rbtNotExcept"
        Me.rbtNotExcept.Size = New System.Drawing.Size(85, 20)
        Me.rbtNotExcept.TabIndex = 7
        Me.rbtNotExcept.TabStop = True
        Me.rbtNotExcept.Text = "หักค่ามัดจำ"
        Me.rbtNotExcept.UseVisualStyleBackColor = True
        '
        'rbtExcept
        '
        Me.rbtExcept.AutoSize = True
        Me.rbtExcept.Location = New System.Drawing.Point(87, 9)
        Me.rbtExcept.Name = "rbtExcept"
        Me.rbtExcept.Size = New System.Drawing.Size(101, 20)
        Me.rbtExcept.TabIndex = 6
        Me.rbtExcept.Text = "ละเว้นค่ามัดจำ"
        Me.rbtExcept.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(204, 43)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(485, 399)
        Me.SplitContainer1.SplitterDistance = 198
        Me.SplitContainer1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(485, 198)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "โปรดระบุสาขา"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(485, 197)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "โปรดระบุประเภทสมาชิก"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvLocation)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(479, 176)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvPTType)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(3, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(479, 175)
        Me.Panel3.TabIndex = 2
        '
        'FrmExceptInsure
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(493, 505)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmExceptInsure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การละเว้นค่ามัดจำ"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPTType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPTType As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtNotExcept As System.Windows.Forms.RadioButton
    Friend WithEvents rbtExcept As System.Windows.Forms.RadioButton
    Friend WithEvents collcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colllocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colllocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPTTypeCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPTTypename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPTTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
