<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainCheckin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainCheckin))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tmiCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiOK = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStripPt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvHeader = New System.Windows.Forms.DataGridView()
        Me.ColHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.T1 = New System.Windows.Forms.TabPage()
        Me.T2 = New System.Windows.Forms.TabPage()
        Me.T3 = New System.Windows.Forms.TabPage()
        Me.T4 = New System.Windows.Forms.TabPage()
        Me.pnlBackground.SuspendLayout()
        Me.MenuStripPt.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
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
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.dgvHeader)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Name = "Panel1"
        '
        'dgvHeader
        '
        resources.ApplyResources(Me.dgvHeader, "dgvHeader")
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeader.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHeader.GridColor = System.Drawing.SystemColors.Window
        Me.dgvHeader.Name = "dgvHeader"
        Me.dgvHeader.RowHeadersVisible = False
        Me.dgvHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHeader
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHeader.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColHeader, "ColHeader")
        Me.ColHeader.Name = "ColHeader"
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDetail.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColDetail, "ColDetail")
        Me.ColDetail.Name = "ColDetail"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Name = "Panel2"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.T1)
        Me.TabControl1.Controls.Add(Me.T2)
        Me.TabControl1.Controls.Add(Me.T3)
        Me.TabControl1.Controls.Add(Me.T4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'T1
        '
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.T1.Name = "T1"
        '
        'T2
        '
        resources.ApplyResources(Me.T2, "T2")
        Me.T2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.T2.Name = "T2"
        '
        'T3
        '
        resources.ApplyResources(Me.T3, "T3")
        Me.T3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.T3.Name = "T3"
        '
        'T4
        '
        resources.ApplyResources(Me.T4, "T4")
        Me.T4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.T4.Name = "T4"
        '
        'FrmMainCheckin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Name = "FrmMainCheckin"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.MenuStripPt.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmiCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiOK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStripPt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents T1 As System.Windows.Forms.TabPage
    Friend WithEvents T2 As System.Windows.Forms.TabPage
    Friend WithEvents T3 As System.Windows.Forms.TabPage
    Friend WithEvents T4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvHeader As DataGridView
    Friend WithEvents ColHeader As DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As DataGridViewTextBoxColumn
End Class
