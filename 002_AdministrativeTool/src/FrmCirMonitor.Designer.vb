<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirMonitor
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, 1.0R)
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ChtLib = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvLoc = New System.Windows.Forms.DataGridView()
        Me.ColLocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgvZone = New System.Windows.Forms.DataGridView()
        Me.ColZoneLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZoneName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZoneTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscZoneLoc = New System.Windows.Forms.ToolStripComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.dgvClient = New System.Windows.Forms.DataGridView()
        Me.ColClientLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClientZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClientTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource3 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscClientLoc = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscClientZone = New System.Windows.Forms.ToolStripComboBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        CType(Me.ChtLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvLoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl2)
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Size = New System.Drawing.Size(720, 391)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(479, 20)
        Me.lblTitle.Text = "สถานะการให้บริการ"
        '
        'ChtLib
        '
        ChartArea2.AxisX.Interval = 1.0R
        ChartArea2.AxisX.IsMarginVisible = False
        ChartArea2.AxisX.Maximum = 10.0R
        ChartArea2.AxisX.Minimum = 0.0R
        ChartArea2.AxisX.Title = "Time"
        ChartArea2.AxisY.Interval = 1.0R
        ChartArea2.AxisY.Maximum = 10.0R
        ChartArea2.AxisY.Minimum = 0.0R
        ChartArea2.AxisY.Title = "Record(s)"
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 94.0!
        ChartArea2.Position.Width = 78.55304!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 3.0!
        Me.ChtLib.ChartAreas.Add(ChartArea2)
        Me.ChtLib.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.ChtLib.Legends.Add(Legend2)
        Me.ChtLib.Location = New System.Drawing.Point(0, 0)
        Me.ChtLib.Name = "ChtLib"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Series2.Points.Add(DataPoint1)
        Series2.Points.Add(DataPoint2)
        Me.ChtLib.Series.Add(Series2)
        Me.ChtLib.Size = New System.Drawing.Size(272, 98)
        Me.ChtLib.TabIndex = 0
        Me.ChtLib.Text = "Chart1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(204, 132)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(280, 127)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ChtLib)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(272, 98)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ห้องสมุด"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(272, 98)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "สาขาห้องสมุด"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(272, 98)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "โซนพื้นที่"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(2, 2)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(716, 387)
        Me.TabControl2.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvLoc)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(708, 358)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Location"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvLoc
        '
        Me.dgvLoc.AllowUserToAddRows = False
        Me.dgvLoc.AllowUserToDeleteRows = False
        Me.dgvLoc.AllowUserToResizeColumns = False
        Me.dgvLoc.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLoc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvLoc.AutoGenerateColumns = False
        Me.dgvLoc.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvLoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvLoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLocName, Me.ColLocTotal})
        Me.dgvLoc.DataSource = Me.BindingSource1
        Me.dgvLoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLoc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLoc.Location = New System.Drawing.Point(0, 0)
        Me.dgvLoc.Name = "dgvLoc"
        Me.dgvLoc.RowHeadersVisible = False
        Me.dgvLoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLoc.Size = New System.Drawing.Size(708, 358)
        Me.dgvLoc.TabIndex = 0
        '
        'ColLocName
        '
        Me.ColLocName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColLocName.HeaderText = "Location"
        Me.ColLocName.Name = "ColLocName"
        Me.ColLocName.Width = 80
        '
        'ColLocTotal
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ColLocTotal.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColLocTotal.HeaderText = "Total"
        Me.ColLocTotal.Name = "ColLocTotal"
        '
        'BindingSource1
        '
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvZone)
        Me.TabPage5.Controls.Add(Me.ToolStrip1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(708, 358)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Zone"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvZone
        '
        Me.dgvZone.AllowUserToAddRows = False
        Me.dgvZone.AllowUserToDeleteRows = False
        Me.dgvZone.AllowUserToResizeColumns = False
        Me.dgvZone.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvZone.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvZone.AutoGenerateColumns = False
        Me.dgvZone.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvZone.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColZoneLoc, Me.ColZoneName, Me.ColZoneTotal})
        Me.dgvZone.DataSource = Me.BindingSource2
        Me.dgvZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvZone.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvZone.Location = New System.Drawing.Point(0, 25)
        Me.dgvZone.Name = "dgvZone"
        Me.dgvZone.RowHeadersVisible = False
        Me.dgvZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZone.Size = New System.Drawing.Size(708, 333)
        Me.dgvZone.TabIndex = 1
        '
        'ColZoneLoc
        '
        Me.ColZoneLoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColZoneLoc.HeaderText = "Location"
        Me.ColZoneLoc.Name = "ColZoneLoc"
        Me.ColZoneLoc.Width = 80
        '
        'ColZoneName
        '
        Me.ColZoneName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColZoneName.HeaderText = "Zone"
        Me.ColZoneName.Name = "ColZoneName"
        Me.ColZoneName.Width = 61
        '
        'ColZoneTotal
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.ColZoneTotal.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColZoneTotal.HeaderText = "Total"
        Me.ColZoneTotal.Name = "ColZoneTotal"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscZoneLoc})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(708, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripLabel1.Text = "Location"
        '
        'tscZoneLoc
        '
        Me.tscZoneLoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscZoneLoc.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscZoneLoc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscZoneLoc.Name = "tscZoneLoc"
        Me.tscZoneLoc.Size = New System.Drawing.Size(300, 25)
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvClient)
        Me.TabPage6.Controls.Add(Me.ToolStrip2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(708, 358)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Client"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvClient
        '
        Me.dgvClient.AllowUserToAddRows = False
        Me.dgvClient.AllowUserToDeleteRows = False
        Me.dgvClient.AllowUserToResizeColumns = False
        Me.dgvClient.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvClient.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvClient.AutoGenerateColumns = False
        Me.dgvClient.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvClient.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvClient.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvClient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColClientLoc, Me.ColClientZone, Me.ColClientName, Me.ColClientTotal})
        Me.dgvClient.DataSource = Me.BindingSource3
        Me.dgvClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvClient.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClient.Location = New System.Drawing.Point(0, 25)
        Me.dgvClient.Name = "dgvClient"
        Me.dgvClient.RowHeadersVisible = False
        Me.dgvClient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvClient.Size = New System.Drawing.Size(708, 333)
        Me.dgvClient.TabIndex = 2
        '
        'ColClientLoc
        '
        Me.ColClientLoc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColClientLoc.HeaderText = "Location"
        Me.ColClientLoc.Name = "ColClientLoc"
        Me.ColClientLoc.Width = 80
        '
        'ColClientZone
        '
        Me.ColClientZone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColClientZone.HeaderText = "Zone"
        Me.ColClientZone.Name = "ColClientZone"
        Me.ColClientZone.Width = 61
        '
        'ColClientName
        '
        Me.ColClientName.HeaderText = "Client"
        Me.ColClientName.Name = "ColClientName"
        '
        'ColClientTotal
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.ColClientTotal.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColClientTotal.HeaderText = "Total"
        Me.ColClientTotal.Name = "ColClientTotal"
        '
        'BindingSource3
        '
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tscClientLoc, Me.ToolStripLabel3, Me.tscClientZone})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(708, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripLabel2.Text = "Location"
        '
        'tscClientLoc
        '
        Me.tscClientLoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscClientLoc.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscClientLoc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscClientLoc.Name = "tscClientLoc"
        Me.tscClientLoc.Size = New System.Drawing.Size(300, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripLabel3.Text = "Zone"
        '
        'tscClientZone
        '
        Me.tscClientZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscClientZone.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscClientZone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tscClientZone.Name = "tscClientZone"
        Me.tscClientZone.Size = New System.Drawing.Size(200, 25)
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'BackgroundWorker3
        '
        '
        'FrmCirMonitor
        '
        Me.ClientSize = New System.Drawing.Size(724, 415)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmCirMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "สถานะการให้บริการ"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.ChtLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvLoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.dgvClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChtLib As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscZoneLoc As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscClientLoc As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscClientZone As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents dgvLoc As System.Windows.Forms.DataGridView
    Friend WithEvents ColLocName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvZone As System.Windows.Forms.DataGridView
    Friend WithEvents ColZoneLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZoneName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZoneTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvClient As System.Windows.Forms.DataGridView
    Friend WithEvents ColClientLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClientZone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClientTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents BindingSource2 As System.Windows.Forms.BindingSource
    Friend WithEvents BindingSource3 As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
End Class
