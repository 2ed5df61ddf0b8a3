<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgManageUnit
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgManageUnit))
        Me.PlManageUnit = New System.Windows.Forms.Panel()
        Me.SpCUnit = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AddUnit = New System.Windows.Forms.ToolStripButton()
        Me.DelUnit = New System.Windows.Forms.ToolStripButton()
        Me.NodeUnit = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tableBudget = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.tbxACTUAL = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbxAVAILABLE = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbxUnitRootSum = New System.Windows.Forms.TextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tbsSaveUnit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ABS = New System.Windows.Forms.ToolStripButton()
        Me.CBS = New System.Windows.Forms.ToolStripButton()
        Me.Tfer = New System.Windows.Forms.ToolStripButton()
        Me.cbbLock = New System.Windows.Forms.ToolStripComboBox()
        Me.icoLock = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.ckUnitState = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbxUnitName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.tbxUnitCode = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbxBudgetName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNameTh = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbUnitPath = New System.Windows.Forms.Label()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.imgIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.PlManageUnit.SuspendLayout()
        CType(Me.SpCUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpCUnit.Panel1.SuspendLayout()
        Me.SpCUnit.Panel2.SuspendLayout()
        Me.SpCUnit.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tableBudget.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.PlManageUnit)
        Me.pnlBackground.Size = New System.Drawing.Size(956, 632)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(692, 20)
        Me.lblTitle.Text = "การจัดการหน่วยงบประมาณ"
        '
        'PlManageUnit
        '
        Me.PlManageUnit.Controls.Add(Me.SpCUnit)
        Me.PlManageUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlManageUnit.Location = New System.Drawing.Point(2, 2)
        Me.PlManageUnit.Name = "PlManageUnit"
        Me.PlManageUnit.Size = New System.Drawing.Size(952, 628)
        Me.PlManageUnit.TabIndex = 0
        '
        'SpCUnit
        '
        Me.SpCUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpCUnit.Location = New System.Drawing.Point(0, 0)
        Me.SpCUnit.Name = "SpCUnit"
        '
        'SpCUnit.Panel1
        '
        Me.SpCUnit.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SpCUnit.Panel2
        '
        Me.SpCUnit.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SpCUnit.Size = New System.Drawing.Size(952, 628)
        Me.SpCUnit.SplitterDistance = 277
        Me.SpCUnit.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1)
        Me.TableLayoutPanel1.Controls.Add(Me.NodeUnit)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(277, 628)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddUnit, Me.DelUnit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(111, 45)
        Me.ToolStrip1.TabIndex = 15
        '
        'AddUnit
        '
        Me.AddUnit.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.AddUnit.ForeColor = System.Drawing.Color.DimGray
        Me.AddUnit.Image = My.Resources.Resources.Add32
        Me.AddUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddUnit.Name = "AddUnit"
        Me.AddUnit.Size = New System.Drawing.Size(41, 42)
        Me.AddUnit.Text = "เพิ่มงบ"
        Me.AddUnit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DelUnit
        '
        Me.DelUnit.ForeColor = System.Drawing.Color.DimGray
        Me.DelUnit.Image = My.Resources.Resources.Delete32
        Me.DelUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DelUnit.Name = "DelUnit"
        Me.DelUnit.Size = New System.Drawing.Size(36, 42)
        Me.DelUnit.Text = "ลบงบ"
        Me.DelUnit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NodeUnit
        '
        Me.NodeUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NodeUnit.Location = New System.Drawing.Point(3, 48)
        Me.NodeUnit.Name = "NodeUnit"
        Me.NodeUnit.Size = New System.Drawing.Size(271, 577)
        Me.NodeUnit.TabIndex = 16
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbUnitPath, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(671, 628)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.tableBudget, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 48)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(665, 577)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'tableBudget
        '
        Me.tableBudget.AutoSize = True
        Me.tableBudget.ColumnCount = 5
        Me.tableBudget.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tableBudget.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBudget.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBudget.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBudget.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBudget.Controls.Add(Me.lblAmount, 0, 0)
        Me.tableBudget.Controls.Add(Me.tbxACTUAL, 1, 1)
        Me.tableBudget.Controls.Add(Me.lblBalance, 0, 1)
        Me.tableBudget.Controls.Add(Me.Label5, 0, 2)
        Me.tableBudget.Controls.Add(Me.tbxAVAILABLE, 1, 2)
        Me.tableBudget.Controls.Add(Me.Label6, 2, 0)
        Me.tableBudget.Controls.Add(Me.Label7, 2, 1)
        Me.tableBudget.Controls.Add(Me.Label9, 2, 2)
        Me.tableBudget.Controls.Add(Me.tbxUnitRootSum, 1, 0)
        Me.tableBudget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableBudget.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.tableBudget.Location = New System.Drawing.Point(3, 220)
        Me.tableBudget.Name = "tableBudget"
        Me.tableBudget.RowCount = 5
        Me.tableBudget.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tableBudget.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tableBudget.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tableBudget.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tableBudget.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tableBudget.Size = New System.Drawing.Size(659, 102)
        Me.tableBudget.TabIndex = 17
        '
        'lblAmount
        '
        Me.lblAmount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmount.AutoSize = True
        Me.lblAmount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAmount.Location = New System.Drawing.Point(3, 0)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(144, 25)
        Me.lblAmount.TabIndex = 16
        Me.lblAmount.Text = "งบประมาณที่ได้รับ"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxACTUAL
        '
        Me.tbxACTUAL.BackColor = System.Drawing.SystemColors.Control
        Me.tbxACTUAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxACTUAL.Enabled = False
        Me.tbxACTUAL.Location = New System.Drawing.Point(153, 28)
        Me.tbxACTUAL.Name = "tbxACTUAL"
        Me.tbxACTUAL.ReadOnly = True
        Me.tbxACTUAL.Size = New System.Drawing.Size(108, 23)
        Me.tbxACTUAL.TabIndex = 9
        Me.tbxACTUAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalance
        '
        Me.lblBalance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalance.AutoSize = True
        Me.lblBalance.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBalance.Location = New System.Drawing.Point(3, 25)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(144, 25)
        Me.lblBalance.TabIndex = 28
        Me.lblBalance.Text = "งบประมาณคงเหลือ"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(3, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 28)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "งบคงเหลือประมาณการ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxAVAILABLE
        '
        Me.tbxAVAILABLE.BackColor = System.Drawing.SystemColors.Control
        Me.tbxAVAILABLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxAVAILABLE.Enabled = False
        Me.tbxAVAILABLE.Location = New System.Drawing.Point(153, 53)
        Me.tbxAVAILABLE.Name = "tbxAVAILABLE"
        Me.tbxAVAILABLE.ReadOnly = True
        Me.tbxAVAILABLE.Size = New System.Drawing.Size(108, 23)
        Me.tbxAVAILABLE.TabIndex = 39
        Me.tbxAVAILABLE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(267, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 25)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "บาท"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(267, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 25)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "บาท"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(267, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 28)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "บาท"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbxUnitRootSum
        '
        Me.tbxUnitRootSum.BackColor = System.Drawing.SystemColors.Control
        Me.tbxUnitRootSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxUnitRootSum.Enabled = False
        Me.tbxUnitRootSum.Location = New System.Drawing.Point(153, 3)
        Me.tbxUnitRootSum.MaxLength = 10
        Me.tbxUnitRootSum.Name = "tbxUnitRootSum"
        Me.tbxUnitRootSum.ReadOnly = True
        Me.tbxUnitRootSum.Size = New System.Drawing.Size(108, 23)
        Me.tbxUnitRootSum.TabIndex = 8
        Me.tbxUnitRootSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbsSaveUnit, Me.ToolStripSeparator1, Me.ABS, Me.CBS, Me.Tfer, Me.cbbLock, Me.icoLock})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(665, 45)
        Me.ToolStrip2.TabIndex = 16
        '
        'tbsSaveUnit
        '
        Me.tbsSaveUnit.ForeColor = System.Drawing.Color.Gray
        Me.tbsSaveUnit.Image = My.Resources.Resources.Save32
        Me.tbsSaveUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsSaveUnit.Name = "tbsSaveUnit"
        Me.tbsSaveUnit.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.tbsSaveUnit.Size = New System.Drawing.Size(45, 42)
        Me.tbsSaveUnit.Text = "Save"
        Me.tbsSaveUnit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 45)
        '
        'ABS
        '
        Me.ABS.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ABS.ForeColor = System.Drawing.Color.DimGray
        Me.ABS.Image = My.Resources.Resources.Add32
        Me.ABS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ABS.Name = "ABS"
        Me.ABS.Size = New System.Drawing.Size(103, 42)
        Me.ABS.Text = "Add Budget Source"
        Me.ABS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CBS
        '
        Me.CBS.ForeColor = System.Drawing.Color.DimGray
        Me.CBS.Image = My.Resources.Resources.Cut
        Me.CBS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CBS.Name = "CBS"
        Me.CBS.Size = New System.Drawing.Size(110, 42)
        Me.CBS.Text = "Cut Budget Source"
        Me.CBS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tfer
        '
        Me.Tfer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tfer.ForeColor = System.Drawing.Color.Gray
        Me.Tfer.Image = My.Resources.Resources.GridTransferBudget24
        Me.Tfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tfer.Name = "Tfer"
        Me.Tfer.Size = New System.Drawing.Size(52, 42)
        Me.Tfer.Text = "Transfer"
        Me.Tfer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cbbLock
        '
        Me.cbbLock.AutoCompleteCustomSource.AddRange(New String() {"Unlock", "Lock"})
        Me.cbbLock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLock.Items.AddRange(New Object() {"Unlock", "Lock"})
        Me.cbbLock.Name = "cbbLock"
        Me.cbbLock.Size = New System.Drawing.Size(75, 45)
        '
        'icoLock
        '
        Me.icoLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.icoLock.Image = My.Resources.Resources.Lock32
        Me.icoLock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.icoLock.Name = "icoLock"
        Me.icoLock.Size = New System.Drawing.Size(24, 42)
        Me.icoLock.Text = "ToolStripButton1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(659, 166)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Budget Unit"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel6, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel4, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblNameTh, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(653, 144)
        Me.TableLayoutPanel7.TabIndex = 22
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.TableLayoutPanel8.Controls.Add(Me.ckUnitState, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(153, 108)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(503, 29)
        Me.TableLayoutPanel8.TabIndex = 17
        '
        'ckUnitState
        '
        Me.ckUnitState.AutoSize = True
        Me.ckUnitState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ckUnitState.Location = New System.Drawing.Point(3, 3)
        Me.ckUnitState.Name = "ckUnitState"
        Me.ckUnitState.Size = New System.Drawing.Size(195, 23)
        Me.ckUnitState.TabIndex = 0
        Me.ckUnitState.Text = "Close"
        Me.ckUnitState.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.tbxUnitName, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(153, 73)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(503, 29)
        Me.TableLayoutPanel6.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(204, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 29)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "*"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxUnitName
        '
        Me.tbxUnitName.BackColor = System.Drawing.SystemColors.Window
        Me.tbxUnitName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxUnitName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxUnitName.Location = New System.Drawing.Point(3, 3)
        Me.tbxUnitName.MaxLength = 256
        Me.tbxUnitName.Name = "tbxUnitName"
        Me.tbxUnitName.Size = New System.Drawing.Size(195, 23)
        Me.tbxUnitName.TabIndex = 9
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblWarning, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tbxUnitCode, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(153, 38)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(503, 29)
        Me.TableLayoutPanel4.TabIndex = 15
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWarning.Location = New System.Drawing.Point(204, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(14, 29)
        Me.lblWarning.TabIndex = 49
        Me.lblWarning.Text = "*"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxUnitCode
        '
        Me.tbxUnitCode.BackColor = System.Drawing.SystemColors.Window
        Me.tbxUnitCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxUnitCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxUnitCode.Location = New System.Drawing.Point(3, 3)
        Me.tbxUnitCode.MaxLength = 25
        Me.tbxUnitCode.Name = "tbxUnitCode"
        Me.tbxUnitCode.Size = New System.Drawing.Size(195, 23)
        Me.tbxUnitCode.TabIndex = 9
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.tbxBudgetName, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(153, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(503, 29)
        Me.TableLayoutPanel5.TabIndex = 14
        '
        'tbxBudgetName
        '
        Me.tbxBudgetName.BackColor = System.Drawing.SystemColors.Control
        Me.tbxBudgetName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxBudgetName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxBudgetName.Enabled = False
        Me.tbxBudgetName.Location = New System.Drawing.Point(3, 3)
        Me.tbxBudgetName.MaxLength = 10
        Me.tbxBudgetName.Name = "tbxBudgetName"
        Me.tbxBudgetName.ReadOnly = True
        Me.tbxBudgetName.Size = New System.Drawing.Size(195, 23)
        Me.tbxBudgetName.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(3, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 35)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "รหัสงบประมาณ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 35)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "BudgetName"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNameTh
        '
        Me.lblNameTh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameTh.AutoSize = True
        Me.lblNameTh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNameTh.Location = New System.Drawing.Point(3, 70)
        Me.lblNameTh.Name = "lblNameTh"
        Me.lblNameTh.Size = New System.Drawing.Size(144, 35)
        Me.lblNameTh.TabIndex = 7
        Me.lblNameTh.Text = "ชื่องบประมาณ"
        Me.lblNameTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 35)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "สถานะ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbUnitPath
        '
        Me.lbUnitPath.AutoSize = True
        Me.lbUnitPath.BackColor = System.Drawing.Color.White
        Me.lbUnitPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbUnitPath.ForeColor = System.Drawing.Color.Blue
        Me.lbUnitPath.Location = New System.Drawing.Point(3, 0)
        Me.lbUnitPath.Name = "lbUnitPath"
        Me.lbUnitPath.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbUnitPath.Size = New System.Drawing.Size(665, 45)
        Me.lbUnitPath.TabIndex = 1
        Me.lbUnitPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleName = "New item selection"
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.miniToolStrip.Location = New System.Drawing.Point(89, 13)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(92, 45)
        Me.miniToolStrip.TabIndex = 15
        '
        'imgIcon
        '
        Me.imgIcon.ImageStream = CType(resources.GetObject("imgIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcon.Images.SetKeyName(0, "circle-grey.ico")
        Me.imgIcon.Images.SetKeyName(1, "circle-orange.ico")
        Me.imgIcon.Images.SetKeyName(2, "circle-green.ico")
        Me.imgIcon.Images.SetKeyName(3, "circle-red.ico")
        Me.imgIcon.Images.SetKeyName(4, "circle-blue.ico")
        Me.imgIcon.Images.SetKeyName(5, "circle-lightgreen.ico")
        '
        'DlgManageUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 656)
        Me.MinimizeBox = False
        Me.Name = "DlgManageUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การจัดการหน่วยงบประมาณ"
        Me.pnlBackground.ResumeLayout(False)
        Me.PlManageUnit.ResumeLayout(False)
        Me.SpCUnit.Panel1.ResumeLayout(False)
        Me.SpCUnit.Panel2.ResumeLayout(False)
        CType(Me.SpCUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpCUnit.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tableBudget.ResumeLayout(False)
        Me.tableBudget.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PlManageUnit As System.Windows.Forms.Panel
    Friend WithEvents SpCUnit As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents DelUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents NodeUnit As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ABS As System.Windows.Forms.ToolStripButton
    Friend WithEvents CBS As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tfer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbsSaveUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents imgIcon As System.Windows.Forms.ImageList
    Friend WithEvents lbUnitPath As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tableBudget As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents tbxACTUAL As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbxAVAILABLE As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbxUnitRootSum As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ckUnitState As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbxUnitName As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents tbxUnitCode As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbxBudgetName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNameTh As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbLock As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents icoLock As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
