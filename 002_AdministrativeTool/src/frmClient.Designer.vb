<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClient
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsclocation = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslcMaxclient = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsltotalrecord = New System.Windows.Forms.ToolStripLabel()
        Me.dgvClient = New System.Windows.Forms.DataGridView()
        Me.ColMC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dgvClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvClient)
        Me.pnlBackground.Controls.Add(Me.ToolStrip3)
        Me.pnlBackground.Size = New System.Drawing.Size(872, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(631, 20)
        Me.lblTitle.Text = "จัดการเครื่องลูกข่าย"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tsclocation, Me.ToolStripSeparator2, Me.tslcMaxclient, Me.ToolStripLabel8, Me.ToolStripSeparator4, Me.tsltotalrecord})
        Me.ToolStrip3.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(4, 4, 1, 2)
        Me.ToolStrip3.Size = New System.Drawing.Size(868, 30)
        Me.ToolStrip3.TabIndex = 8
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(82, 21)
        Me.ToolStripLabel3.Text = "สาขาห้องสมุด"
        '
        'tsclocation
        '
        Me.tsclocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsclocation.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tsclocation.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsclocation.Name = "tsclocation"
        Me.tsclocation.Size = New System.Drawing.Size(300, 24)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 24)
        '
        'tslcMaxclient
        '
        Me.tslcMaxclient.Name = "tslcMaxclient"
        Me.tslcMaxclient.Size = New System.Drawing.Size(120, 21)
        Me.tslcMaxclient.Text = "Maximum: UNLIMIT"
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(0, 21)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 24)
        '
        'tsltotalrecord
        '
        Me.tsltotalrecord.Name = "tsltotalrecord"
        Me.tsltotalrecord.Size = New System.Drawing.Size(89, 21)
        Me.tsltotalrecord.Text = "Total: 0 Client"
        '
        'dgvClient
        '
        Me.dgvClient.AllowUserToAddRows = False
        Me.dgvClient.AllowUserToDeleteRows = False
        Me.dgvClient.AllowUserToResizeColumns = False
        Me.dgvClient.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvClient.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvClient.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvClient.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvClient.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvClient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClient.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMC, Me.ColName, Me.ColIP, Me.ColLoc, Me.ColTime, Me.ColUser, Me.ColDel, Me.DataGridViewTextBoxColumn12, Me.ColLocID, Me.ColClient})
        Me.dgvClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvClient.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvClient.Location = New System.Drawing.Point(2, 32)
        Me.dgvClient.Name = "dgvClient"
        Me.dgvClient.RowHeadersVisible = False
        Me.dgvClient.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvClient.Size = New System.Drawing.Size(868, 402)
        Me.dgvClient.TabIndex = 9
        '
        'ColMC
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMC.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColMC.HeaderText = "McAddress"
        Me.ColMC.Name = "ColMC"
        Me.ColMC.ReadOnly = True
        Me.ColMC.Width = 200
        '
        'ColName
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColName.HeaderText = "Computer name"
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        Me.ColName.Width = 150
        '
        'ColIP
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIP.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColIP.HeaderText = "IP Address"
        Me.ColIP.Name = "ColIP"
        Me.ColIP.ReadOnly = True
        Me.ColIP.Width = 150
        '
        'ColLoc
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLoc.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColLoc.HeaderText = "Location"
        Me.ColLoc.Name = "ColLoc"
        Me.ColLoc.ReadOnly = True
        Me.ColLoc.Width = 300
        '
        'ColTime
        '
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTime.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColTime.HeaderText = "Last Login Time"
        Me.ColTime.Name = "ColTime"
        Me.ColTime.ReadOnly = True
        Me.ColTime.Width = 160
        '
        'ColUser
        '
        Me.ColUser.HeaderText = "Last Login by"
        Me.ColUser.Name = "ColUser"
        Me.ColUser.ReadOnly = True
        '
        'ColDel
        '
        Me.ColDel.HeaderText = ""
        Me.ColDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColDel.Name = "ColDel"
        Me.ColDel.ReadOnly = True
        Me.ColDel.Width = 20
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.HeaderText = " "
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'ColLocID
        '
        Me.ColLocID.HeaderText = "locationid"
        Me.ColLocID.Name = "ColLocID"
        Me.ColLocID.Visible = False
        '
        'ColClient
        '
        Me.ColClient.HeaderText = "clientid"
        Me.ColClient.Name = "ColClient"
        Me.ColClient.Visible = False
        '
        'FrmClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 460)
        Me.Name = "FrmClient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "จัดการเครื่องลูกข่าย"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dgvClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsclocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslcMaxclient As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsltotalrecord As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dgvClient As System.Windows.Forms.DataGridView
    Friend WithEvents ColMC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClient As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
