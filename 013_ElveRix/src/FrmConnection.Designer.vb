<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConnection))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.dgvConnection = New System.Windows.Forms.DataGridView()
        Me.ColDefault = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColConn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvConnection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvConnection)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        Me.pnlBackground.Size = New System.Drawing.Size(376, 171)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(284, 20)
        Me.lblTitle.Text = "ตั้งค่าการเชื่อมต่อ"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(4, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(372, 27)
        Me.ToolStrip1.TabIndex = 4
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(49, 24)
        Me.tsbAdd.Text = "เพิ่ม"
        '
        'dgvConnection
        '
        Me.dgvConnection.AllowUserToAddRows = False
        Me.dgvConnection.AllowUserToDeleteRows = False
        Me.dgvConnection.AllowUserToResizeColumns = False
        Me.dgvConnection.AllowUserToResizeRows = False
        Me.dgvConnection.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvConnection.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvConnection.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvConnection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConnection.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDefault, Me.ColDB, Me.ColHost, Me.ColEdit, Me.ColDel, Me.ColConn, Me.ColID, Me.ColUsed})
        Me.dgvConnection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConnection.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvConnection.Location = New System.Drawing.Point(2, 29)
        Me.dgvConnection.Name = "dgvConnection"
        Me.dgvConnection.RowHeadersVisible = False
        Me.dgvConnection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConnection.Size = New System.Drawing.Size(372, 140)
        Me.dgvConnection.TabIndex = 6
        '
        'ColDefault
        '
        Me.ColDefault.FalseValue = "False"
        Me.ColDefault.HeaderText = ""
        Me.ColDefault.Name = "ColDefault"
        Me.ColDefault.ToolTipText = "Set Default"
        Me.ColDefault.TrueValue = "True"
        Me.ColDefault.Width = 20
        '
        'ColDB
        '
        Me.ColDB.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDB.HeaderText = "ชื่อฐานข้อมูล"
        Me.ColDB.Name = "ColDB"
        Me.ColDB.ReadOnly = True
        Me.ColDB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColHost
        '
        Me.ColHost.HeaderText = "IP address / Host name"
        Me.ColHost.Name = "ColHost"
        Me.ColHost.ReadOnly = True
        Me.ColHost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColHost.Width = 150
        '
        'ColEdit
        '
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.ToolTipText = "แก้ไข"
        Me.ColEdit.Width = 24
        '
        'ColDel
        '
        Me.ColDel.HeaderText = ""
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.Name = "ColDel"
        Me.ColDel.ToolTipText = "ลบ"
        Me.ColDel.Width = 24
        '
        'ColConn
        '
        Me.ColConn.HeaderText = ""
        Me.ColConn.Image = CType(resources.GetObject("ColConn.Image"), System.Drawing.Image)
        Me.ColConn.Name = "ColConn"
        Me.ColConn.ToolTipText = "เชื่อมต่อ"
        Me.ColConn.Width = 24
        '
        'ColID
        '
        Me.ColID.HeaderText = "ID"
        Me.ColID.Name = "ColID"
        Me.ColID.Visible = False
        '
        'ColUsed
        '
        Me.ColUsed.HeaderText = "Default"
        Me.ColUsed.Name = "ColUsed"
        Me.ColUsed.Visible = False
        '
        'FrmConnection
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(380, 195)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConnection"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่าการเชื่อมต่อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvConnection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvConnection As System.Windows.Forms.DataGridView
    Friend WithEvents ColDefault As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColConn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsed As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
