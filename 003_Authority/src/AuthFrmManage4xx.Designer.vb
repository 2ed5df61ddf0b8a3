<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManage4xx
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrpIncreaseSee = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtAddSee = New System.Windows.Forms.TextBox()
        Me.btnAddSee = New System.Windows.Forms.Button()
        Me.GrpSeeList = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grdSee = New System.Windows.Forms.DataGridView()
        Me.SeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Detail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DelStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.GrpIncreaseSee.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GrpSeeList.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdSee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.GrpSeeList)
        Me.pnlBackground.Controls.Add(Me.GrpIncreaseSee)
        Me.pnlBackground.Size = New System.Drawing.Size(812, 462)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(567, 20)
        Me.lblTitle.Text = "AuthFrmManage4xx"
        '
        'GrpIncreaseSee
        '
        Me.GrpIncreaseSee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpIncreaseSee.Controls.Add(Me.Panel1)
        Me.GrpIncreaseSee.ForeColor = System.Drawing.Color.SteelBlue
        Me.GrpIncreaseSee.Location = New System.Drawing.Point(4, 6)
        Me.GrpIncreaseSee.Name = "GrpIncreaseSee"
        Me.GrpIncreaseSee.Size = New System.Drawing.Size(804, 60)
        Me.GrpIncreaseSee.TabIndex = 5
        Me.GrpIncreaseSee.TabStop = False
        Me.GrpIncreaseSee.Text = "เพิ่มรายการไม่ใช้"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtAddSee)
        Me.Panel1.Controls.Add(Me.btnAddSee)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(798, 38)
        Me.Panel1.TabIndex = 0
        '
        'txtAddSee
        '
        Me.txtAddSee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddSee.Location = New System.Drawing.Point(7, 9)
        Me.txtAddSee.Name = "txtAddSee"
        Me.txtAddSee.Size = New System.Drawing.Size(721, 23)
        Me.txtAddSee.TabIndex = 0
        '
        'btnAddSee
        '
        Me.btnAddSee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddSee.Location = New System.Drawing.Point(734, 6)
        Me.btnAddSee.Name = "btnAddSee"
        Me.btnAddSee.Size = New System.Drawing.Size(61, 28)
        Me.btnAddSee.TabIndex = 1
        Me.btnAddSee.Text = "เพิ่ม"
        Me.btnAddSee.UseVisualStyleBackColor = True
        '
        'GrpSeeList
        '
        Me.GrpSeeList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpSeeList.Controls.Add(Me.Panel2)
        Me.GrpSeeList.ForeColor = System.Drawing.Color.SteelBlue
        Me.GrpSeeList.Location = New System.Drawing.Point(3, 72)
        Me.GrpSeeList.Name = "GrpSeeList"
        Me.GrpSeeList.Size = New System.Drawing.Size(805, 336)
        Me.GrpSeeList.TabIndex = 6
        Me.GrpSeeList.TabStop = False
        Me.GrpSeeList.Text = "รายการไม่ใช้"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grdSee)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(799, 314)
        Me.Panel2.TabIndex = 0
        '
        'grdSee
        '
        Me.grdSee.AllowUserToAddRows = False
        Me.grdSee.AllowUserToDeleteRows = False
        Me.grdSee.AllowUserToResizeColumns = False
        Me.grdSee.AllowUserToResizeRows = False
        Me.grdSee.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSee.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SeeID, Me.Indc1, Me.Indc2, Me.Detail, Me.DelStatus, Me.Delete})
        Me.grdSee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSee.Location = New System.Drawing.Point(0, 0)
        Me.grdSee.Name = "grdSee"
        Me.grdSee.RowHeadersVisible = False
        Me.grdSee.Size = New System.Drawing.Size(799, 314)
        Me.grdSee.TabIndex = 6
        '
        'SeeID
        '
        Me.SeeID.HeaderText = "SeeID"
        Me.SeeID.Name = "SeeID"
        Me.SeeID.Visible = False
        '
        'Indc1
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Indc1.HeaderText = ""
        Me.Indc1.Name = "Indc1"
        Me.Indc1.Width = 20
        '
        'Indc2
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Indc2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Indc2.HeaderText = ""
        Me.Indc2.Name = "Indc2"
        Me.Indc2.Width = 20
        '
        'Detail
        '
        Me.Detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Detail.HeaderText = "รายการไม่ใช้"
        Me.Detail.Name = "Detail"
        '
        'DelStatus
        '
        Me.DelStatus.HeaderText = ""
        Me.DelStatus.Name = "DelStatus"
        Me.DelStatus.Visible = False
        '
        'Delete
        '
        Me.Delete.HeaderText = ""
        Me.Delete.Image = My.Resources.Resources.Delete16x16
        Me.Delete.Name = "Delete"
        Me.Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Delete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Delete.Width = 40
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(730, 420)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 9
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(659, 420)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'mnuInd
        '
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(61, 4)
        '
        'AuthFrmManage4xx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 486)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManage4xx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManage4xx"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.GrpIncreaseSee.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GrpSeeList.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.grdSee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpIncreaseSee As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddSee As System.Windows.Forms.TextBox
    Friend WithEvents btnAddSee As System.Windows.Forms.Button
    Friend WithEvents GrpSeeList As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grdSee As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DelStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
End Class
