<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBindCheckin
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBindCheckin))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CmdAdV = New System.Windows.Forms.Button()
        Me.Btprintdoc = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtgBind = New System.Windows.Forms.DataGridView()
        Me.Collst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIssue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCkid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dtpStr = New System.Windows.Forms.DateTimePicker()
        Me.nudDay = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbbvd = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgBind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel4)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHeader)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvHeader
        '
        Me.dgvHeader.AllowUserToAddRows = False
        Me.dgvHeader.AllowUserToDeleteRows = False
        Me.dgvHeader.AllowUserToResizeColumns = False
        Me.dgvHeader.AllowUserToResizeRows = False
        Me.dgvHeader.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeader.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeader.ColumnHeadersVisible = False
        Me.dgvHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHeader, Me.ColDetail})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CmdAdV)
        Me.Panel3.Controls.Add(Me.Btprintdoc)
        Me.Panel3.Controls.Add(Me.cmdSave)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'CmdAdV
        '
        resources.ApplyResources(Me.CmdAdV, "CmdAdV")
        Me.CmdAdV.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdV.Name = "CmdAdV"
        Me.CmdAdV.UseVisualStyleBackColor = False
        '
        'Btprintdoc
        '
        resources.ApplyResources(Me.Btprintdoc, "Btprintdoc")
        Me.Btprintdoc.BackColor = System.Drawing.SystemColors.Control
        Me.Btprintdoc.Name = "Btprintdoc"
        Me.Btprintdoc.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.dtgBind)
        Me.Panel2.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'dtgBind
        '
        Me.dtgBind.AllowUserToAddRows = False
        Me.dtgBind.AllowUserToDeleteRows = False
        Me.dtgBind.AllowUserToResizeColumns = False
        Me.dtgBind.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dtgBind.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dtgBind, "dtgBind")
        Me.dtgBind.BackgroundColor = System.Drawing.Color.White
        Me.dtgBind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgBind.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dtgBind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgBind.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Collst, Me.ColIssue, Me.Colnote, Me.ColCkid, Me.ColHid, Me.ColGroup, Me.ColBid, Me.ColVid})
        Me.dtgBind.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dtgBind.MultiSelect = False
        Me.dtgBind.Name = "dtgBind"
        Me.dtgBind.RowHeadersVisible = False
        '
        'Collst
        '
        resources.ApplyResources(Me.Collst, "Collst")
        Me.Collst.Name = "Collst"
        Me.Collst.ReadOnly = True
        '
        'ColIssue
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColIssue.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColIssue, "ColIssue")
        Me.ColIssue.Name = "ColIssue"
        Me.ColIssue.ReadOnly = True
        Me.ColIssue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colnote
        '
        resources.ApplyResources(Me.Colnote, "Colnote")
        Me.Colnote.Name = "Colnote"
        '
        'ColCkid
        '
        resources.ApplyResources(Me.ColCkid, "ColCkid")
        Me.ColCkid.Name = "ColCkid"
        Me.ColCkid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHid
        '
        resources.ApplyResources(Me.ColHid, "ColHid")
        Me.ColHid.Name = "ColHid"
        '
        'ColGroup
        '
        resources.ApplyResources(Me.ColGroup, "ColGroup")
        Me.ColGroup.Name = "ColGroup"
        '
        'ColBid
        '
        resources.ApplyResources(Me.ColBid, "ColBid")
        Me.ColBid.Name = "ColBid"
        '
        'ColVid
        '
        resources.ApplyResources(Me.ColVid, "ColVid")
        Me.ColVid.Name = "ColVid"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dtpStr)
        Me.Panel4.Controls.Add(Me.nudDay)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.cmbbvd)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'dtpStr
        '
        resources.ApplyResources(Me.dtpStr, "dtpStr")
        Me.dtpStr.Name = "dtpStr"
        Me.dtpStr.Value = New Date(2007, 2, 7, 0, 0, 0, 0)
        '
        'nudDay
        '
        resources.ApplyResources(Me.nudDay, "nudDay")
        Me.nudDay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDay.Name = "nudDay"
        Me.nudDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        '
        'cmbbvd
        '
        resources.ApplyResources(Me.cmbbvd, "cmbbvd")
        Me.cmbbvd.FormattingEnabled = True
        Me.cmbbvd.Name = "cmbbvd"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Name = "Label20"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'FrmBindCheckin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmBindCheckin"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgBind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHeader As System.Windows.Forms.DataGridView
    Friend WithEvents ColHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dtpStr As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbbvd As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtgBind As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmdAdV As System.Windows.Forms.Button
    Friend WithEvents Btprintdoc As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Collst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIssue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCkid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
