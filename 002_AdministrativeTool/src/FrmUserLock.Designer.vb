<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUserLock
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUserLock))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgwServer = New System.ComponentModel.BackgroundWorker()
        Me.dgvOfficerLock = New System.Windows.Forms.DataGridView()
        Me.ColLockUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLockName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLockOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnlock = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvOfficerLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvOfficerLock)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(491, 20)
        Me.lblTitle.Text = "รายการระงับการใช้งาน"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300000
        '
        'bgwServer
        '
        Me.bgwServer.WorkerReportsProgress = True
        Me.bgwServer.WorkerSupportsCancellation = True
        '
        'dgvOfficerLock
        '
        Me.dgvOfficerLock.AllowUserToAddRows = False
        Me.dgvOfficerLock.AllowUserToDeleteRows = False
        Me.dgvOfficerLock.AllowUserToResizeColumns = False
        Me.dgvOfficerLock.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvOfficerLock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOfficerLock.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvOfficerLock.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvOfficerLock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOfficerLock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfficerLock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLockUser, Me.ColLockName, Me.ColLockOfficer, Me.ColGroup, Me.ColUnlock, Me.Column1})
        Me.dgvOfficerLock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOfficerLock.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvOfficerLock.Location = New System.Drawing.Point(0, 0)
        Me.dgvOfficerLock.Name = "dgvOfficerLock"
        Me.dgvOfficerLock.RowHeadersVisible = False
        Me.dgvOfficerLock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOfficerLock.Size = New System.Drawing.Size(736, 436)
        Me.dgvOfficerLock.TabIndex = 2
        '
        'ColLockUser
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLockUser.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColLockUser.HeaderText = "Username"
        Me.ColLockUser.Name = "ColLockUser"
        Me.ColLockUser.Width = 150
        '
        'ColLockName
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLockName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColLockName.HeaderText = "ชื่อ - นามสกุล"
        Me.ColLockName.Name = "ColLockName"
        Me.ColLockName.Width = 250
        '
        'ColLockOfficer
        '
        Me.ColLockOfficer.HeaderText = "Officer ID"
        Me.ColLockOfficer.Name = "ColLockOfficer"
        Me.ColLockOfficer.Visible = False
        '
        'ColGroup
        '
        Me.ColGroup.HeaderText = "กลุ่มผู้ใช้"
        Me.ColGroup.Name = "ColGroup"
        Me.ColGroup.Width = 200
        '
        'ColUnlock
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.NullValue = CType(resources.GetObject("DataGridViewCellStyle5.NullValue"), Object)
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.ColUnlock.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColUnlock.HeaderText = " "
        Me.ColUnlock.Image = CType(resources.GetObject("ColUnlock.Image"), System.Drawing.Image)
        Me.ColUnlock.Name = "ColUnlock"
        Me.ColUnlock.ToolTipText = "ปลดล็อค"
        Me.ColUnlock.Width = 24
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = " "
        Me.Column1.Name = "Column1"
        '
        'FrmUserLock
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "FrmUserLock"
        Me.Text = "รายการระงับการใช้งาน"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvOfficerLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents bgwServer As System.ComponentModel.BackgroundWorker
    Friend WithEvents dgvOfficerLock As System.Windows.Forms.DataGridView
    Friend WithEvents ColLockUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLockName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLockOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnlock As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
