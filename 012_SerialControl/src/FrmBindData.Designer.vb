<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBindData
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBindData))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Cmdprint = New System.Windows.Forms.Button()
        Me.CmdAdV = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.BntPrint = New System.Windows.Forms.Button()
        Me.BntaddBVD = New System.Windows.Forms.Button()
        Me.BntSave = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbbvd = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudDay = New System.Windows.Forms.NumericUpDown()
        Me.dtpStr = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtgBind = New System.Windows.Forms.DataGridView()
        Me.Collst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSetBTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIssue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCkid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgBind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Cmdprint
        '
        resources.ApplyResources(Me.Cmdprint, "Cmdprint")
        Me.Cmdprint.BackColor = System.Drawing.SystemColors.Control
        Me.Cmdprint.Name = "Cmdprint"
        Me.Cmdprint.UseVisualStyleBackColor = False
        '
        'CmdAdV
        '
        resources.ApplyResources(Me.CmdAdV, "CmdAdV")
        Me.CmdAdV.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdV.Name = "CmdAdV"
        Me.CmdAdV.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'BntPrint
        '
        resources.ApplyResources(Me.BntPrint, "BntPrint")
        Me.BntPrint.BackColor = System.Drawing.SystemColors.Control
        Me.BntPrint.Name = "BntPrint"
        Me.BntPrint.UseVisualStyleBackColor = False
        '
        'BntaddBVD
        '
        Me.BntaddBVD.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BntaddBVD, "BntaddBVD")
        Me.BntaddBVD.Name = "BntaddBVD"
        Me.BntaddBVD.UseVisualStyleBackColor = False
        '
        'BntSave
        '
        resources.ApplyResources(Me.BntSave, "BntSave")
        Me.BntSave.BackColor = System.Drawing.SystemColors.Control
        Me.BntSave.Name = "BntSave"
        Me.BntSave.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbbvd)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nudDay)
        Me.Panel1.Controls.Add(Me.dtpStr)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'cmbbvd
        '
        Me.cmbbvd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbbvd, "cmbbvd")
        Me.cmbbvd.FormattingEnabled = True
        Me.cmbbvd.Name = "cmbbvd"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'nudDay
        '
        resources.ApplyResources(Me.nudDay, "nudDay")
        Me.nudDay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDay.Name = "nudDay"
        Me.nudDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'dtpStr
        '
        resources.ApplyResources(Me.dtpStr, "dtpStr")
        Me.dtpStr.Name = "dtpStr"
        Me.dtpStr.Value = New Date(2007, 2, 7, 0, 0, 0, 0)
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'dtgBind
        '
        Me.dtgBind.AllowUserToAddRows = False
        Me.dtgBind.AllowUserToDeleteRows = False
        Me.dtgBind.AllowUserToResizeColumns = False
        Me.dtgBind.AllowUserToResizeRows = False
        Me.dtgBind.BackgroundColor = System.Drawing.Color.White
        Me.dtgBind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgBind.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgBind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgBind.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Collst, Me.ColSetBTitle, Me.ColIssue, Me.Colnote, Me.ColCkid, Me.ColHid, Me.ColGroup, Me.ColBid, Me.ColVid, Me.Colbibid})
        resources.ApplyResources(Me.dtgBind, "dtgBind")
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
        'ColSetBTitle
        '
        resources.ApplyResources(Me.ColSetBTitle, "ColSetBTitle")
        Me.ColSetBTitle.Name = "ColSetBTitle"
        '
        'ColIssue
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColIssue.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColIssue, "ColIssue")
        Me.ColIssue.Name = "ColIssue"
        Me.ColIssue.ReadOnly = True
        Me.ColIssue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colnote
        '
        Me.Colnote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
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
        'Colbibid
        '
        resources.ApplyResources(Me.Colbibid, "Colbibid")
        Me.Colbibid.Name = "Colbibid"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BntaddBVD)
        Me.Panel2.Controls.Add(Me.BntSave)
        Me.Panel2.Controls.Add(Me.BntPrint)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dtgBind)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'FrmBindData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Controls.Add(Me.Cmdprint)
        Me.Controls.Add(Me.CmdAdV)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmBindData"
        Me.ShowIcon = False
        Me.Controls.SetChildIndex(Me.cmdSave, 0)
        Me.Controls.SetChildIndex(Me.CmdAdV, 0)
        Me.Controls.SetChildIndex(Me.Cmdprint, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgBind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmdprint As System.Windows.Forms.Button
    Friend WithEvents CmdAdV As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents BntPrint As System.Windows.Forms.Button
    Friend WithEvents BntaddBVD As System.Windows.Forms.Button
    Friend WithEvents BntSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpStr As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtgBind As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbbvd As System.Windows.Forms.ComboBox
    Friend WithEvents Collst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSetBTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIssue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCkid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbibid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
