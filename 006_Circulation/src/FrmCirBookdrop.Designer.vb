<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirBookdrop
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirBookdrop))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dgvReturnAll = New System.Windows.Forms.DataGridView
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbprint = New System.Windows.Forms.ToolStripButton
        Me.tsbclear = New System.Windows.Forms.ToolStripButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbltotalFine = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnLockdtp = New System.Windows.Forms.Button
        Me.dtpDateReturn = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCallno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colduedate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colitemfine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn80 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colcirid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvReturnAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvReturnAll)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvReturnAll
        '
        Me.dgvReturnAll.AllowUserToAddRows = False
        Me.dgvReturnAll.AllowUserToDeleteRows = False
        Me.dgvReturnAll.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvReturnAll.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvReturnAll.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvReturnAll.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvReturnAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReturnAll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn5, Me.DataGridViewTextBoxColumn70, Me.DataGridViewTextBoxColumn72, Me.colbarcode, Me.colCallno, Me.coltitle, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn78, Me.colduedate, Me.colitemfine, Me.colpatroncode, Me.colpatronname, Me.DataGridViewTextBoxColumn80, Me.colcirid, Me.DataGridViewTextBoxColumn82})
        resources.ApplyResources(Me.dgvReturnAll, "dgvReturnAll")
        Me.dgvReturnAll.MultiSelect = False
        Me.dgvReturnAll.Name = "dgvReturnAll"
        Me.dgvReturnAll.RowHeadersVisible = False
        Me.dgvReturnAll.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbprint, Me.tsbclear})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbprint
        '
        resources.ApplyResources(Me.tsbprint, "tsbprint")
        Me.tsbprint.ForeColor = System.Drawing.Color.DimGray
        Me.tsbprint.Image = My.Resources.Resources.Print32
        Me.tsbprint.Name = "tsbprint"
        '
        'tsbclear
        '
        resources.ApplyResources(Me.tsbclear, "tsbclear")
        Me.tsbclear.ForeColor = System.Drawing.Color.DimGray
        Me.tsbclear.Image = My.Resources.Resources.FormClear
        Me.tsbclear.Name = "tsbclear"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.lbltotalFine)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'lbltotalFine
        '
        Me.lbltotalFine.BackColor = System.Drawing.Color.Transparent
        Me.lbltotalFine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lbltotalFine, "lbltotalFine")
        Me.lbltotalFine.ForeColor = System.Drawing.Color.Red
        Me.lbltotalFine.Name = "lbltotalFine"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnLockdtp)
        Me.GroupBox2.Controls.Add(Me.dtpDateReturn)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtBarcode)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnLockdtp
        '
        Me.btnLockdtp.Image = My.Resources.Resources.Lock16
        resources.ApplyResources(Me.btnLockdtp, "btnLockdtp")
        Me.btnLockdtp.Name = "btnLockdtp"
        Me.btnLockdtp.UseVisualStyleBackColor = True
        '
        'dtpDateReturn
        '
        resources.ApplyResources(Me.dtpDateReturn, "dtpDateReturn")
        Me.dtpDateReturn.Name = "dtpDateReturn"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn5, "DataGridViewCheckBoxColumn5")
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn5.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn70
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn70.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn70, "DataGridViewTextBoxColumn70")
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.ReadOnly = True
        '
        'DataGridViewTextBoxColumn72
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn72, "DataGridViewTextBoxColumn72")
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        '
        'colbarcode
        '
        resources.ApplyResources(Me.colbarcode, "colbarcode")
        Me.colbarcode.Name = "colbarcode"
        Me.colbarcode.ReadOnly = True
        '
        'colCallno
        '
        resources.ApplyResources(Me.colCallno, "colCallno")
        Me.colCallno.Name = "colCallno"
        Me.colCallno.ReadOnly = True
        '
        'coltitle
        '
        Me.coltitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.coltitle, "coltitle")
        Me.coltitle.Name = "coltitle"
        Me.coltitle.ReadOnly = True
        '
        'DataGridViewTextBoxColumn76
        '
        Me.DataGridViewTextBoxColumn76.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn76, "DataGridViewTextBoxColumn76")
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.ReadOnly = True
        '
        'DataGridViewTextBoxColumn78
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn78, "DataGridViewTextBoxColumn78")
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.ReadOnly = True
        '
        'colduedate
        '
        resources.ApplyResources(Me.colduedate, "colduedate")
        Me.colduedate.Name = "colduedate"
        Me.colduedate.ReadOnly = True
        '
        'colitemfine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colitemfine.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.colitemfine, "colitemfine")
        Me.colitemfine.Name = "colitemfine"
        Me.colitemfine.ReadOnly = True
        '
        'colpatroncode
        '
        Me.colpatroncode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colpatroncode, "colpatroncode")
        Me.colpatroncode.Name = "colpatroncode"
        Me.colpatroncode.ReadOnly = True
        '
        'colpatronname
        '
        Me.colpatronname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colpatronname, "colpatronname")
        Me.colpatronname.Name = "colpatronname"
        Me.colpatronname.ReadOnly = True
        '
        'DataGridViewTextBoxColumn80
        '
        Me.DataGridViewTextBoxColumn80.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn80, "DataGridViewTextBoxColumn80")
        Me.DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        Me.DataGridViewTextBoxColumn80.ReadOnly = True
        '
        'colcirid
        '
        resources.ApplyResources(Me.colcirid, "colcirid")
        Me.colcirid.Name = "colcirid"
        '
        'DataGridViewTextBoxColumn82
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn82, "DataGridViewTextBoxColumn82")
        Me.DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        '
        'FrmCirBookdrop
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirBookdrop"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvReturnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvReturnAll As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbltotalFine As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDateReturn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLockdtp As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridViewCheckBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colduedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colitemfine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcirid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
