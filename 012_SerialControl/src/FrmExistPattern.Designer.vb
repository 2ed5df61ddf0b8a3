<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExistPattern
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExistPattern))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.cmdSeach = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudEnum = New System.Windows.Forms.NumericUpDown()
        Me.rdb3 = New System.Windows.Forms.RadioButton()
        Me.nudChro = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmiCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOK = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStripPt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dgvPattern = New System.Windows.Forms.DataGridView()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColI1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColI2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPattern = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudEnum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudChro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripPt.SuspendLayout()
        CType(Me.dgvPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.rdb1)
        Me.GroupBox1.Controls.Add(Me.cmdSeach)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudEnum)
        Me.GroupBox1.Controls.Add(Me.rdb3)
        Me.GroupBox1.Controls.Add(Me.nudChro)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rdb1
        '
        resources.ApplyResources(Me.rdb1, "rdb1")
        Me.rdb1.Name = "rdb1"
        Me.rdb1.UseVisualStyleBackColor = True
        '
        'cmdSeach
        '
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSeach.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSeach.Name = "cmdSeach"
        Me.cmdSeach.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'nudEnum
        '
        resources.ApplyResources(Me.nudEnum, "nudEnum")
        Me.nudEnum.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudEnum.Name = "nudEnum"
        '
        'rdb3
        '
        resources.ApplyResources(Me.rdb3, "rdb3")
        Me.rdb3.Checked = True
        Me.rdb3.Name = "rdb3"
        Me.rdb3.TabStop = True
        Me.rdb3.UseVisualStyleBackColor = True
        '
        'nudChro
        '
        resources.ApplyResources(Me.nudChro, "nudChro")
        Me.nudChro.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudChro.Name = "nudChro"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'tmiCancel
        '
        resources.ApplyResources(Me.tmiCancel, "tmiCancel")
        Me.tmiCancel.Name = "tmiCancel"
        '
        'tmiOK
        '
        resources.ApplyResources(Me.tmiOK, "tmiOK")
        Me.tmiOK.Name = "tmiOK"
        '
        'MenuStripPt
        '
        resources.ApplyResources(Me.MenuStripPt, "MenuStripPt")
        Me.MenuStripPt.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStripPt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiOK, Me.tmiCancel})
        Me.MenuStripPt.Name = "MenuStripPt"
        '
        'dgvPattern
        '
        resources.ApplyResources(Me.dgvPattern, "dgvPattern")
        Me.dgvPattern.AllowUserToAddRows = False
        Me.dgvPattern.AllowUserToDeleteRows = False
        Me.dgvPattern.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgvPattern.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPattern.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPattern.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPattern.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPattern.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPattern.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPattern.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColName, Me.ColI1, Me.ColI2, Me.ColPattern})
        Me.dgvPattern.ContextMenuStrip = Me.MenuStripPt
        Me.dgvPattern.Name = "dgvPattern"
        Me.dgvPattern.RowHeadersVisible = False
        Me.dgvPattern.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPattern.ShowRowErrors = False
        '
        'cmdDel
        '
        resources.ApplyResources(Me.cmdDel, "cmdDel")
        Me.cmdDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.cmdDel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.dgvPattern)
        Me.Panel4.Name = "Panel4"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.Control
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColChk.TrueValue = "True"
        '
        'ColName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ColName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'ColI1
        '
        resources.ApplyResources(Me.ColI1, "ColI1")
        Me.ColI1.Name = "ColI1"
        '
        'ColI2
        '
        resources.ApplyResources(Me.ColI2, "ColI2")
        Me.ColI2.Name = "ColI2"
        '
        'ColPattern
        '
        Me.ColPattern.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ColPattern.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColPattern, "ColPattern")
        Me.ColPattern.Name = "ColPattern"
        Me.ColPattern.ReadOnly = True
        '
        'FrmExistPattern
        '
        resources.ApplyResources(Me, "$this")
        Me.AllowResize = False
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Name = "FrmExistPattern"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudEnum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudChro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripPt.ResumeLayout(False)
        CType(Me.dgvPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdb1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSeach As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudEnum As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdb3 As System.Windows.Forms.RadioButton
    Friend WithEvents nudChro As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tmiCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiOK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStripPt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvPattern As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColI1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColI2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPattern As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
