<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManageLeader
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpLeader = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grdData = New System.Windows.Forms.DataGridView()
        Me.num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.character = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descript = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.realdata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlBackground.SuspendLayout
        Me.grpLeader.SuspendLayout
        Me.Panel1.SuspendLayout
        CType(Me.grdData,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.grpLeader)
        Me.pnlBackground.Size = New System.Drawing.Size(754, 407)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(509, 20)
        Me.lblTitle.Text = "AuthFrmManageLeader"
        '
        'grpLeader
        '
        Me.grpLeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right,System.Windows.Forms.AnchorStyles)
        Me.grpLeader.Controls.Add(Me.Panel1)
        Me.grpLeader.ForeColor = System.Drawing.Color.SteelBlue
        Me.grpLeader.Location = New System.Drawing.Point(5, 3)
        Me.grpLeader.Name = "grpLeader"
        Me.grpLeader.Size = New System.Drawing.Size(746, 361)
        Me.grpLeader.TabIndex = 12
        Me.grpLeader.TabStop = false
        Me.grpLeader.Text = "Leader field"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grdData)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(740, 339)
        Me.Panel1.TabIndex = 5
        '
        'grdData
        '
        Me.grdData.AllowUserToAddRows = false
        Me.grdData.AllowUserToDeleteRows = false
        Me.grdData.AllowUserToResizeColumns = false
        Me.grdData.AllowUserToResizeRows = false
        Me.grdData.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.num, Me.character, Me.descript, Me.data, Me.realdata, Me.flag})
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdData.Location = New System.Drawing.Point(0, 0)
        Me.grdData.Name = "grdData"
        Me.grdData.RowHeadersVisible = false
        Me.grdData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdData.Size = New System.Drawing.Size(740, 339)
        Me.grdData.TabIndex = 4
        '
        'num
        '
        Me.num.HeaderText = "num"
        Me.num.Name = "num"
        Me.num.Visible = false
        Me.num.Width = 30
        '
        'character
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.character.DefaultCellStyle = DataGridViewCellStyle2
        Me.character.HeaderText = "position"
        Me.character.Name = "character"
        Me.character.ReadOnly = true
        Me.character.Width = 60
        '
        'descript
        '
        Me.descript.HeaderText = "description"
        Me.descript.Name = "descript"
        Me.descript.ReadOnly = true
        Me.descript.Width = 250
        '
        'data
        '
        Me.data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.data.HeaderText = "data"
        Me.data.Name = "data"
        Me.data.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'realdata
        '
        Me.realdata.HeaderText = ""
        Me.realdata.Name = "realdata"
        Me.realdata.Visible = false
        Me.realdata.Width = 20
        '
        'flag
        '
        Me.flag.HeaderText = ""
        Me.flag.Name = "flag"
        Me.flag.Visible = false
        Me.flag.Width = 20
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(672, 370)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 29)
        Me.btnCancle.TabIndex = 14
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = true
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(591, 370)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'mnuInd
        '
        Me.mnuInd.BackColor = System.Drawing.SystemColors.Info
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(61, 4)
        '
        'AuthFrmManageLeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 431)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "AuthFrmManageLeader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManageLeader"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(false)
        Me.grpLeader.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        CType(Me.grdData,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents grpLeader As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grdData As System.Windows.Forms.DataGridView
    Friend WithEvents num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents character As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descript As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents realdata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
End Class
