<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcCirGroupSumcir
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblUngroup = New System.Windows.Forms.Label()
        Me.lblitemclassgroup = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEditGroup = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelGroup = New System.Windows.Forms.ToolStripButton()
        Me.dgvItemClass = New System.Windows.Forms.DataGridView()
        Me.ColICheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColIno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvItemclassGroup = New System.Windows.Forms.DataGridView()
        Me.colIGCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGGrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.IGCheck = New System.Windows.Forms.CheckBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddGroup = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemclassGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblUngroup)
        Me.Panel1.Controls.Add(Me.lblitemclassgroup)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(751, 32)
        Me.Panel1.TabIndex = 5
        '
        'lblUngroup
        '
        Me.lblUngroup.AutoSize = True
        Me.lblUngroup.Location = New System.Drawing.Point(189, 8)
        Me.lblUngroup.Name = "lblUngroup"
        Me.lblUngroup.Size = New System.Drawing.Size(266, 16)
        Me.lblUngroup.TabIndex = 2
        Me.lblUngroup.Text = "จำนวนทรัพยากรที่ยังไม่จัดกลุ่มทั้งหมด 0 รายการ"
        '
        'lblitemclassgroup
        '
        Me.lblitemclassgroup.AutoSize = True
        Me.lblitemclassgroup.Location = New System.Drawing.Point(13, 8)
        Me.lblitemclassgroup.Name = "lblitemclassgroup"
        Me.lblitemclassgroup.Size = New System.Drawing.Size(161, 16)
        Me.lblitemclassgroup.TabIndex = 1
        Me.lblitemclassgroup.Text = "จำนวนกลุ่มทั้งหมด 0 รายการ"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEditGroup, Me.tsbDelGroup})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 32)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(751, 44)
        Me.ToolStrip1.TabIndex = 6
        '
        'tsbEditGroup
        '
        Me.tsbEditGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbEditGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEditGroup.Image = Global.PolicyManagement.My.Resources.Resources.Edit32
        Me.tsbEditGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditGroup.Name = "tsbEditGroup"
        Me.tsbEditGroup.Size = New System.Drawing.Size(38, 41)
        Me.tsbEditGroup.Text = "แก้ไข"
        Me.tsbEditGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbDelGroup
        '
        Me.tsbDelGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbDelGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelGroup.Image = Global.PolicyManagement.My.Resources.Resources.Delete32
        Me.tsbDelGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelGroup.Name = "tsbDelGroup"
        Me.tsbDelGroup.Size = New System.Drawing.Size(28, 41)
        Me.tsbDelGroup.Text = "ลบ"
        Me.tsbDelGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'dgvItemClass
        '
        Me.dgvItemClass.AllowUserToAddRows = False
        Me.dgvItemClass.AllowUserToDeleteRows = False
        Me.dgvItemClass.AllowUserToResizeColumns = False
        Me.dgvItemClass.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvItemClass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvItemClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemClass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColICheck, Me.ColIno, Me.ColIName, Me.ColIID, Me.ColIGrpID})
        Me.dgvItemClass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemClass.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItemClass.Location = New System.Drawing.Point(0, 44)
        Me.dgvItemClass.MultiSelect = False
        Me.dgvItemClass.Name = "dgvItemClass"
        Me.dgvItemClass.RowHeadersVisible = False
        Me.dgvItemClass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemClass.Size = New System.Drawing.Size(751, 168)
        Me.dgvItemClass.TabIndex = 7
        '
        'ColICheck
        '
        Me.ColICheck.FalseValue = "False"
        Me.ColICheck.Name = "ColICheck"
        Me.ColICheck.TrueValue = "True"
        Me.ColICheck.Visible = False
        Me.ColICheck.Width = 30
        '
        'ColIno
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColIno.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColIno.HeaderText = "ลำดับ"
        Me.ColIno.Name = "ColIno"
        Me.ColIno.Width = 40
        '
        'ColIName
        '
        Me.ColIName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIName.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColIName.HeaderText = "ชื่อ"
        Me.ColIName.Name = "ColIName"
        Me.ColIName.ReadOnly = True
        '
        'ColIID
        '
        Me.ColIID.HeaderText = "ID"
        Me.ColIID.Name = "ColIID"
        Me.ColIID.Visible = False
        '
        'ColIGrpID
        '
        Me.ColIGrpID.HeaderText = "GrpID"
        Me.ColIGrpID.Name = "ColIGrpID"
        Me.ColIGrpID.Visible = False
        '
        'dgvItemclassGroup
        '
        Me.dgvItemclassGroup.AllowUserToAddRows = False
        Me.dgvItemclassGroup.AllowUserToDeleteRows = False
        Me.dgvItemclassGroup.AllowUserToResizeColumns = False
        Me.dgvItemclassGroup.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclassGroup.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvItemclassGroup.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemclassGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvItemclassGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemclassGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIGCheck, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.ColIGGrpID})
        Me.dgvItemclassGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItemclassGroup.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvItemclassGroup.Location = New System.Drawing.Point(0, 0)
        Me.dgvItemclassGroup.MultiSelect = False
        Me.dgvItemclassGroup.Name = "dgvItemclassGroup"
        Me.dgvItemclassGroup.RowHeadersVisible = False
        Me.dgvItemclassGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItemclassGroup.Size = New System.Drawing.Size(751, 214)
        Me.dgvItemclassGroup.TabIndex = 8
        '
        'colIGCheck
        '
        Me.colIGCheck.FalseValue = "False"
        Me.colIGCheck.Frozen = True
        Me.colIGCheck.HeaderText = ""
        Me.colIGCheck.Name = "colIGCheck"
        Me.colIGCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colIGCheck.TrueValue = "True"
        Me.colIGCheck.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn1.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn2.HeaderText = "ชื่อ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'ColIGGrpID
        '
        Me.ColIGGrpID.HeaderText = "GrpID"
        Me.ColIGGrpID.Name = "ColIGGrpID"
        Me.ColIGGrpID.ReadOnly = True
        Me.ColIGGrpID.Visible = False
        Me.ColIGGrpID.Width = 150
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 76)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.IGCheck)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvItemclassGroup)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvItemClass)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(751, 430)
        Me.SplitContainer1.SplitterDistance = 214
        Me.SplitContainer1.TabIndex = 9
        '
        'IGCheck
        '
        Me.IGCheck.AutoSize = True
        Me.IGCheck.Location = New System.Drawing.Point(10, 6)
        Me.IGCheck.Name = "IGCheck"
        Me.IGCheck.Size = New System.Drawing.Size(15, 14)
        Me.IGCheck.TabIndex = 9
        Me.IGCheck.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddGroup})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(751, 44)
        Me.ToolStrip2.TabIndex = 8
        '
        'tsbAddGroup
        '
        Me.tsbAddGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddGroup.Image = Global.PolicyManagement.My.Resources.Resources.Add32
        Me.tsbAddGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddGroup.Name = "tsbAddGroup"
        Me.tsbAddGroup.Size = New System.Drawing.Size(29, 41)
        Me.tsbAddGroup.Text = "เพิ่ม"
        Me.tsbAddGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "จำนวนสูงสุดที่ให้ยืม"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "GrpID"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "GrpID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 40
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn6.HeaderText = "ลำดับ"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn7.HeaderText = "ชื่อ"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "GrpID"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'UcCirGroupSumcir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "UcCirGroupSumcir"
        Me.Size = New System.Drawing.Size(751, 506)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemclassGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEditGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvItemClass As System.Windows.Forms.DataGridView
    Friend WithEvents lblitemclassgroup As System.Windows.Forms.Label
    Friend WithEvents dgvItemclassGroup As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblUngroup As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColICheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColIno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IGCheck As System.Windows.Forms.CheckBox
    Friend WithEvents colIGCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGGrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddGroup As System.Windows.Forms.ToolStripButton

End Class
