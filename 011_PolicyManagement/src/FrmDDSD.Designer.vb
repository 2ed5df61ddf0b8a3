<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSD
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
        Me.dgvDDtimes = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvDDLocation = New System.Windows.Forms.DataGridView()
        Me.colloccheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colddlocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltimes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coledittime = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvDDtimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDDLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(500, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(259, 20)
        Me.lblTitle.Text = "ตั้งค่ากำหนดเวลาให้บริการ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(2, 170)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 264)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "กำหนดเวลาให้บริการ Document Delivery"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvDDtimes)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(3, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(490, 204)
        Me.Panel3.TabIndex = 7
        '
        'dgvDDtimes
        '
        Me.dgvDDtimes.AllowUserToAddRows = False
        Me.dgvDDtimes.AllowUserToDeleteRows = False
        Me.dgvDDtimes.AllowUserToResizeColumns = False
        Me.dgvDDtimes.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDDtimes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDDtimes.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvDDtimes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDtimes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colday, Me.coltimes, Me.coldayofweek, Me.coledittime, Me.DataGridViewTextBoxColumn7})
        Me.dgvDDtimes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDDtimes.Location = New System.Drawing.Point(0, 0)
        Me.dgvDDtimes.MultiSelect = False
        Me.dgvDDtimes.Name = "dgvDDtimes"
        Me.dgvDDtimes.ReadOnly = True
        Me.dgvDDtimes.RowHeadersVisible = False
        Me.dgvDDtimes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDDtimes.Size = New System.Drawing.Size(490, 204)
        Me.dgvDDtimes.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 223)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 38)
        Me.Panel1.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(399, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(318, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(496, 168)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "จุดบริการ"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvDDLocation)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(490, 146)
        Me.Panel2.TabIndex = 1
        '
        'dgvDDLocation
        '
        Me.dgvDDLocation.AllowUserToAddRows = False
        Me.dgvDDLocation.AllowUserToDeleteRows = False
        Me.dgvDDLocation.AllowUserToOrderColumns = True
        Me.dgvDDLocation.AllowUserToResizeColumns = False
        Me.dgvDDLocation.AllowUserToResizeRows = False
        Me.dgvDDLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvDDLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDDLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colloccheck, Me.colddlocationname, Me.colddlocationid})
        Me.dgvDDLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDDLocation.Location = New System.Drawing.Point(0, 0)
        Me.dgvDDLocation.Name = "dgvDDLocation"
        Me.dgvDDLocation.RowHeadersVisible = False
        Me.dgvDDLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDDLocation.Size = New System.Drawing.Size(490, 146)
        Me.dgvDDLocation.TabIndex = 0
        '
        'colloccheck
        '
        Me.colloccheck.HeaderText = ""
        Me.colloccheck.Name = "colloccheck"
        Me.colloccheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colloccheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colloccheck.Width = 30
        '
        'colddlocationname
        '
        Me.colddlocationname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colddlocationname.HeaderText = "จุดบริการ"
        Me.colddlocationname.Name = "colddlocationname"
        '
        'colddlocationid
        '
        Me.colddlocationid.HeaderText = ""
        Me.colddlocationid.Name = "colddlocationid"
        Me.colddlocationid.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'colCheck
        '
        Me.colCheck.Frozen = True
        Me.colCheck.HeaderText = ""
        Me.colCheck.MinimumWidth = 30
        Me.colCheck.Name = "colCheck"
        Me.colCheck.ReadOnly = True
        Me.colCheck.Visible = False
        Me.colCheck.Width = 30
        '
        'colday
        '
        Me.colday.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colday.DefaultCellStyle = DataGridViewCellStyle2
        Me.colday.HeaderText = "วัน"
        Me.colday.MinimumWidth = 30
        Me.colday.Name = "colday"
        Me.colday.ReadOnly = True
        Me.colday.Width = 120
        '
        'coltimes
        '
        Me.coltimes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.coltimes.HeaderText = "เวลา"
        Me.coltimes.Name = "coltimes"
        Me.coltimes.ReadOnly = True
        '
        'coldayofweek
        '
        Me.coldayofweek.HeaderText = "dayofweek"
        Me.coldayofweek.Name = "coldayofweek"
        Me.coldayofweek.ReadOnly = True
        Me.coldayofweek.Visible = False
        '
        'coledittime
        '
        Me.coledittime.HeaderText = ""
        Me.coledittime.Image = My.Resources.Resources.GridEdit
        Me.coledittime.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.coledittime.Name = "coledittime"
        Me.coledittime.ReadOnly = True
        Me.coledittime.Width = 30
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 30
        '
        'FrmDDSD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimumSize = New System.Drawing.Size(504, 421)
        Me.Name = "FrmDDSD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่ากำหนดเวลาให้บริการ"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvDDtimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvDDLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDDtimes As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgvDDLocation As System.Windows.Forms.DataGridView
    Friend WithEvents colloccheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colddlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltimes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldayofweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coledittime As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
