<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOOfficer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOOfficer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TPOfferGroup = New System.Windows.Forms.TabPage()
        Me.pnlOffierGroup = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dgvOfficer = New System.Windows.Forms.DataGridView()
        Me.colOCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOUSERNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOOFFGRPNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOOFFGRPDESCRIPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOLockflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOOFFICERSTATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColODel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColOOFFICERID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddOfficer = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteOfficer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintOfficer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbreload = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtsearchUsername = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvOfficerGroup = New System.Windows.Forms.DataGridView()
        Me.colGCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGGrpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.countOfficergroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGGRPDESCRIPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColGDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColGOFFGRPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tspOffierGroup = New System.Windows.Forms.ToolStrip()
        Me.tsbAddOffierGroup = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteOffierGroup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintOffierGroup = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearchOfficerGroup = New System.Windows.Forms.TextBox()
        Me.tpOnline = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvOnline = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COLCOMPUTERNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefreshUserOnline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteUserOnline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TPOfferGroup.SuspendLayout()
        Me.pnlOffierGroup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvOfficer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvOfficerGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspOffierGroup.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tpOnline.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TPOfferGroup)
        Me.TabControl1.Controls.Add(Me.tpOnline)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TPOfferGroup
        '
        resources.ApplyResources(Me.TPOfferGroup, "TPOfferGroup")
        Me.TPOfferGroup.Controls.Add(Me.pnlOffierGroup)
        Me.TPOfferGroup.Name = "TPOfferGroup"
        Me.TPOfferGroup.UseVisualStyleBackColor = True
        '
        'pnlOffierGroup
        '
        resources.ApplyResources(Me.pnlOffierGroup, "pnlOffierGroup")
        Me.pnlOffierGroup.Controls.Add(Me.GroupBox2)
        Me.pnlOffierGroup.Controls.Add(Me.GroupBox1)
        Me.pnlOffierGroup.Name = "pnlOffierGroup"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.dgvOfficer)
        Me.Panel5.Controls.Add(Me.ToolStrip1)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Name = "Panel5"
        '
        'dgvOfficer
        '
        resources.ApplyResources(Me.dgvOfficer, "dgvOfficer")
        Me.dgvOfficer.AllowUserToAddRows = False
        Me.dgvOfficer.AllowUserToDeleteRows = False
        Me.dgvOfficer.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvOfficer.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOfficer.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOfficer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOfficer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfficer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOCheck, Me.DataGridViewTextBoxColumn1, Me.ColOName, Me.ColOUSERNAME, Me.ColOOFFGRPNAME, Me.ColOOFFGRPDESCRIPT, Me.ColOLockflag, Me.ColOOFFICERSTATUS, Me.ColOEdit, Me.ColODel, Me.ColOOFFICERID})
        Me.dgvOfficer.MultiSelect = False
        Me.dgvOfficer.Name = "dgvOfficer"
        Me.dgvOfficer.RowHeadersVisible = False
        Me.dgvOfficer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colOCheck
        '
        resources.ApplyResources(Me.colOCheck, "colOCheck")
        Me.colOCheck.Name = "colOCheck"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'ColOName
        '
        Me.ColOName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColOName.DataPropertyName = "name"
        resources.ApplyResources(Me.ColOName, "ColOName")
        Me.ColOName.Name = "ColOName"
        Me.ColOName.ReadOnly = True
        '
        'ColOUSERNAME
        '
        Me.ColOUSERNAME.DataPropertyName = "USERNAME"
        resources.ApplyResources(Me.ColOUSERNAME, "ColOUSERNAME")
        Me.ColOUSERNAME.Name = "ColOUSERNAME"
        Me.ColOUSERNAME.ReadOnly = True
        '
        'ColOOFFGRPNAME
        '
        Me.ColOOFFGRPNAME.DataPropertyName = "OFFGRPNAME"
        resources.ApplyResources(Me.ColOOFFGRPNAME, "ColOOFFGRPNAME")
        Me.ColOOFFGRPNAME.Name = "ColOOFFGRPNAME"
        Me.ColOOFFGRPNAME.ReadOnly = True
        '
        'ColOOFFGRPDESCRIPT
        '
        Me.ColOOFFGRPDESCRIPT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColOOFFGRPDESCRIPT.DataPropertyName = "OFFGRPDESCRIPT"
        resources.ApplyResources(Me.ColOOFFGRPDESCRIPT, "ColOOFFGRPDESCRIPT")
        Me.ColOOFFGRPDESCRIPT.Name = "ColOOFFGRPDESCRIPT"
        Me.ColOOFFGRPDESCRIPT.ReadOnly = True
        '
        'ColOLockflag
        '
        Me.ColOLockflag.DataPropertyName = "Lockflag"
        resources.ApplyResources(Me.ColOLockflag, "ColOLockflag")
        Me.ColOLockflag.Name = "ColOLockflag"
        Me.ColOLockflag.ReadOnly = True
        '
        'ColOOFFICERSTATUS
        '
        Me.ColOOFFICERSTATUS.DataPropertyName = "OFFICERSTATUS"
        resources.ApplyResources(Me.ColOOFFICERSTATUS, "ColOOFFICERSTATUS")
        Me.ColOOFFICERSTATUS.Name = "ColOOFFICERSTATUS"
        Me.ColOOFFICERSTATUS.ReadOnly = True
        '
        'ColOEdit
        '
        resources.ApplyResources(Me.ColOEdit, "ColOEdit")
        Me.ColOEdit.Image = My.Resources.Resources.GridEdit
        Me.ColOEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColOEdit.Name = "ColOEdit"
        Me.ColOEdit.ReadOnly = True
        '
        'ColODel
        '
        resources.ApplyResources(Me.ColODel, "ColODel")
        Me.ColODel.Image = My.Resources.Resources.GridDelete
        Me.ColODel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColODel.Name = "ColODel"
        Me.ColODel.ReadOnly = True
        Me.ColODel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColODel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColOOFFICERID
        '
        Me.ColOOFFICERID.DataPropertyName = "OFFICERID"
        resources.ApplyResources(Me.ColOOFFICERID, "ColOOFFICERID")
        Me.ColOOFFICERID.Name = "ColOOFFICERID"
        Me.ColOOFFICERID.ReadOnly = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddOfficer, Me.tsbDeleteOfficer, Me.ToolStripSeparator2, Me.tsbPrintOfficer, Me.ToolStripSeparator5, Me.tsbreload})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbAddOfficer
        '
        resources.ApplyResources(Me.tsbAddOfficer, "tsbAddOfficer")
        Me.tsbAddOfficer.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddOfficer.Image = My.Resources.Resources.Add32
        Me.tsbAddOfficer.Name = "tsbAddOfficer"
        Me.tsbAddOfficer.Tag = ""
        '
        'tsbDeleteOfficer
        '
        resources.ApplyResources(Me.tsbDeleteOfficer, "tsbDeleteOfficer")
        Me.tsbDeleteOfficer.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDeleteOfficer.Image = My.Resources.Resources.Delete32
        Me.tsbDeleteOfficer.Name = "tsbDeleteOfficer"
        Me.tsbDeleteOfficer.Tag = ""
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tsbPrintOfficer
        '
        resources.ApplyResources(Me.tsbPrintOfficer, "tsbPrintOfficer")
        Me.tsbPrintOfficer.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintOfficer.Image = My.Resources.Resources.Print32
        Me.tsbPrintOfficer.Name = "tsbPrintOfficer"
        Me.tsbPrintOfficer.Tag = ""
        '
        'ToolStripSeparator5
        '
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tsbreload
        '
        resources.ApplyResources(Me.tsbreload, "tsbreload")
        Me.tsbreload.ForeColor = System.Drawing.Color.DimGray
        Me.tsbreload.Image = My.Resources.Resources.Refresh32
        Me.tsbreload.Name = "tsbreload"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.txtsearchUsername)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Name = "Panel4"
        '
        'txtsearchUsername
        '
        resources.ApplyResources(Me.txtsearchUsername, "txtsearchUsername")
        Me.txtsearchUsername.Name = "txtsearchUsername"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.dgvOfficerGroup)
        Me.Panel1.Controls.Add(Me.tspOffierGroup)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Name = "Panel1"
        '
        'dgvOfficerGroup
        '
        resources.ApplyResources(Me.dgvOfficerGroup, "dgvOfficerGroup")
        Me.dgvOfficerGroup.AllowUserToAddRows = False
        Me.dgvOfficerGroup.AllowUserToDeleteRows = False
        Me.dgvOfficerGroup.AllowUserToResizeColumns = False
        Me.dgvOfficerGroup.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvOfficerGroup.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvOfficerGroup.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOfficerGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvOfficerGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfficerGroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGCheck, Me.DataGridViewTextBoxColumn5, Me.colGGrpName, Me.countOfficergroup, Me.ColGGRPDESCRIPT, Me.ColGEdit, Me.ColGDel, Me.ColGOFFGRPID})
        Me.dgvOfficerGroup.MultiSelect = False
        Me.dgvOfficerGroup.Name = "dgvOfficerGroup"
        Me.dgvOfficerGroup.RowHeadersVisible = False
        Me.dgvOfficerGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colGCheck
        '
        resources.ApplyResources(Me.colGCheck, "colGCheck")
        Me.colGCheck.Name = "colGCheck"
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'colGGrpName
        '
        Me.colGGrpName.DataPropertyName = "OFFGRPNAME"
        resources.ApplyResources(Me.colGGrpName, "colGGrpName")
        Me.colGGrpName.Name = "colGGrpName"
        Me.colGGrpName.ReadOnly = True
        '
        'countOfficergroup
        '
        resources.ApplyResources(Me.countOfficergroup, "countOfficergroup")
        Me.countOfficergroup.Name = "countOfficergroup"
        Me.countOfficergroup.ReadOnly = True
        '
        'ColGGRPDESCRIPT
        '
        Me.ColGGRPDESCRIPT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColGGRPDESCRIPT.DataPropertyName = "OFFGRPDESCRIPT"
        resources.ApplyResources(Me.ColGGRPDESCRIPT, "ColGGRPDESCRIPT")
        Me.ColGGRPDESCRIPT.Name = "ColGGRPDESCRIPT"
        Me.ColGGRPDESCRIPT.ReadOnly = True
        '
        'ColGEdit
        '
        resources.ApplyResources(Me.ColGEdit, "ColGEdit")
        Me.ColGEdit.Image = My.Resources.Resources.GridEdit
        Me.ColGEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColGEdit.Name = "ColGEdit"
        Me.ColGEdit.ReadOnly = True
        '
        'ColGDel
        '
        resources.ApplyResources(Me.ColGDel, "ColGDel")
        Me.ColGDel.Image = My.Resources.Resources.GridDelete
        Me.ColGDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColGDel.Name = "ColGDel"
        Me.ColGDel.ReadOnly = True
        Me.ColGDel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColGDel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColGOFFGRPID
        '
        Me.ColGOFFGRPID.DataPropertyName = "OFFGRPID"
        resources.ApplyResources(Me.ColGOFFGRPID, "ColGOFFGRPID")
        Me.ColGOFFGRPID.Name = "ColGOFFGRPID"
        Me.ColGOFFGRPID.ReadOnly = True
        '
        'tspOffierGroup
        '
        resources.ApplyResources(Me.tspOffierGroup, "tspOffierGroup")
        Me.tspOffierGroup.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspOffierGroup.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspOffierGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddOffierGroup, Me.tsbDeleteOffierGroup, Me.ToolStripSeparator1, Me.tsbPrintOffierGroup})
        Me.tspOffierGroup.Name = "tspOffierGroup"
        '
        'tsbAddOffierGroup
        '
        resources.ApplyResources(Me.tsbAddOffierGroup, "tsbAddOffierGroup")
        Me.tsbAddOffierGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAddOffierGroup.Image = My.Resources.Resources.Add32
        Me.tsbAddOffierGroup.Name = "tsbAddOffierGroup"
        Me.tsbAddOffierGroup.Tag = ""
        '
        'tsbDeleteOffierGroup
        '
        resources.ApplyResources(Me.tsbDeleteOffierGroup, "tsbDeleteOffierGroup")
        Me.tsbDeleteOffierGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDeleteOffierGroup.Image = My.Resources.Resources.Delete32
        Me.tsbDeleteOffierGroup.Name = "tsbDeleteOffierGroup"
        Me.tsbDeleteOffierGroup.Tag = ""
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsbPrintOffierGroup
        '
        resources.ApplyResources(Me.tsbPrintOffierGroup, "tsbPrintOffierGroup")
        Me.tsbPrintOffierGroup.ForeColor = System.Drawing.Color.DimGray
        Me.tsbPrintOffierGroup.Image = My.Resources.Resources.Print32
        Me.tsbPrintOffierGroup.Name = "tsbPrintOffierGroup"
        Me.tsbPrintOffierGroup.Tag = ""
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtsearchOfficerGroup)
        Me.Panel3.Name = "Panel3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtsearchOfficerGroup
        '
        resources.ApplyResources(Me.txtsearchOfficerGroup, "txtsearchOfficerGroup")
        Me.txtsearchOfficerGroup.Name = "txtsearchOfficerGroup"
        '
        'tpOnline
        '
        resources.ApplyResources(Me.tpOnline, "tpOnline")
        Me.tpOnline.Controls.Add(Me.Panel2)
        Me.tpOnline.Name = "tpOnline"
        Me.tpOnline.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.dgvOnline)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Name = "Panel2"
        '
        'dgvOnline
        '
        resources.ApplyResources(Me.dgvOnline, "dgvOnline")
        Me.dgvOnline.AllowUserToAddRows = False
        Me.dgvOnline.AllowUserToDeleteRows = False
        Me.dgvOnline.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvOnline.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvOnline.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOnline.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvOnline.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOnline.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn6, Me.COLCOMPUTERNAME, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewImageColumn5, Me.DataGridViewImageColumn6, Me.DataGridViewTextBoxColumn10, Me.Column1})
        Me.dgvOnline.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOnline.MultiSelect = False
        Me.dgvOnline.Name = "dgvOnline"
        Me.dgvOnline.RowHeadersVisible = False
        Me.dgvOnline.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewCheckBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "name"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "USERNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "OFFGRPNAME"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'COLCOMPUTERNAME
        '
        resources.ApplyResources(Me.COLCOMPUTERNAME, "COLCOMPUTERNAME")
        Me.COLCOMPUTERNAME.Name = "COLCOMPUTERNAME"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "LOGINDATE"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewImageColumn5
        '
        resources.ApplyResources(Me.DataGridViewImageColumn5, "DataGridViewImageColumn5")
        Me.DataGridViewImageColumn5.Image = My.Resources.Resources.GridEdit
        Me.DataGridViewImageColumn5.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        '
        'DataGridViewImageColumn6
        '
        resources.ApplyResources(Me.DataGridViewImageColumn6, "DataGridViewImageColumn6")
        Me.DataGridViewImageColumn6.Image = My.Resources.Resources.GridDelete
        Me.DataGridViewImageColumn6.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "OFFICERID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefreshUserOnline, Me.ToolStripSeparator4, Me.DeleteUserOnline, Me.ToolStripSeparator3})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbRefreshUserOnline
        '
        resources.ApplyResources(Me.tsbRefreshUserOnline, "tsbRefreshUserOnline")
        Me.tsbRefreshUserOnline.ForeColor = System.Drawing.Color.DimGray
        Me.tsbRefreshUserOnline.Image = My.Resources.Resources.Refresh32
        Me.tsbRefreshUserOnline.Name = "tsbRefreshUserOnline"
        Me.tsbRefreshUserOnline.Tag = ""
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'DeleteUserOnline
        '
        resources.ApplyResources(Me.DeleteUserOnline, "DeleteUserOnline")
        Me.DeleteUserOnline.ForeColor = System.Drawing.Color.DimGray
        Me.DeleteUserOnline.Image = My.Resources.Resources.Delete32
        Me.DeleteUserOnline.Name = "DeleteUserOnline"
        Me.DeleteUserOnline.Tag = ""
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'DataGridViewImageColumn2
        '
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn3
        '
        resources.ApplyResources(Me.DataGridViewImageColumn3, "DataGridViewImageColumn3")
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.Edit16x16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        '
        'DataGridViewImageColumn4
        '
        resources.ApplyResources(Me.DataGridViewImageColumn4, "DataGridViewImageColumn4")
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.Delete16x16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FrmPOOfficer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.MaximizeBox = False
        Me.Name = "FrmPOOfficer"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TPOfferGroup.ResumeLayout(False)
        Me.pnlOffierGroup.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dgvOfficer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvOfficerGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspOffierGroup.ResumeLayout(False)
        Me.tspOffierGroup.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tpOnline.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvOnline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TPOfferGroup As System.Windows.Forms.TabPage
    Friend WithEvents pnlOffierGroup As System.Windows.Forms.Panel
    Friend WithEvents dgvOfficerGroup As System.Windows.Forms.DataGridView
    Friend WithEvents tspOffierGroup As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddOffierGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintOffierGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tpOnline As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvOnline As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRefreshUserOnline As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteUserOnline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvOfficer As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddOfficer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteOfficer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintOfficer As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsearchOfficerGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsearchUsername As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbreload As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDeleteOffierGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents colOCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOUSERNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOOFFGRPNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOOFFGRPDESCRIPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOLockflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOOFFICERSTATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColODel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColOOFFICERID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGGrpName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents countOfficergroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGGRPDESCRIPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColGDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColGOFFGRPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COLCOMPUTERNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
