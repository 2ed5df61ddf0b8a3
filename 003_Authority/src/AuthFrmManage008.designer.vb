<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmManage008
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
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.grdData = New System.Windows.Forms.DataGridView()
        Me.num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.character = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descript = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.realdata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.mnuInd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.grp008 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp008.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grp008)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Size = New System.Drawing.Size(685, 615)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(444, 20)
        Me.lblTitle.Text = "AuthFrmManage008"
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(600, 576)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 29)
        Me.btnCancle.TabIndex = 6
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'grdData
        '
        Me.grdData.AllowUserToAddRows = False
        Me.grdData.AllowUserToDeleteRows = False
        Me.grdData.AllowUserToResizeColumns = False
        Me.grdData.AllowUserToResizeRows = False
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
        Me.grdData.RowHeadersVisible = False
        Me.grdData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdData.Size = New System.Drawing.Size(667, 540)
        Me.grdData.TabIndex = 4
        '
        'num
        '
        Me.num.HeaderText = "num"
        Me.num.Name = "num"
        Me.num.Visible = False
        Me.num.Width = 30
        '
        'character
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.character.DefaultCellStyle = DataGridViewCellStyle2
        Me.character.HeaderText = "position"
        Me.character.Name = "character"
        Me.character.ReadOnly = True
        Me.character.Width = 60
        '
        'descript
        '
        Me.descript.HeaderText = "description"
        Me.descript.Name = "descript"
        Me.descript.ReadOnly = True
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
        Me.realdata.Visible = False
        Me.realdata.Width = 20
        '
        'flag
        '
        Me.flag.HeaderText = ""
        Me.flag.Name = "flag"
        Me.flag.Visible = False
        Me.flag.Width = 20
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(520, 576)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'mnuInd
        '
        Me.mnuInd.BackColor = System.Drawing.SystemColors.Info
        Me.mnuInd.Name = "mnuInd"
        Me.mnuInd.Size = New System.Drawing.Size(153, 26)
        '
        'grp008
        '
        Me.grp008.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp008.Controls.Add(Me.Panel1)
        Me.grp008.ForeColor = System.Drawing.Color.SteelBlue
        Me.grp008.Location = New System.Drawing.Point(6, 5)
        Me.grp008.Name = "grp008"
        Me.grp008.Size = New System.Drawing.Size(673, 562)
        Me.grp008.TabIndex = 11
        Me.grp008.TabStop = False
        Me.grp008.Text = "Fixed-Length Data Elements"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grdData)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(667, 540)
        Me.Panel1.TabIndex = 5
        '
        'AuthFrmManage008
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 639)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "AuthFrmManage008"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmManage008"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp008.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents grdData As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents mnuInd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents grp008 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents character As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descript As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents realdata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents flag As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
