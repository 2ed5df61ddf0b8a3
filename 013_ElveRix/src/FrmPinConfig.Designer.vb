<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPinConfig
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPinConfig))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ptbDown = New System.Windows.Forms.PictureBox()
        Me.ptbUp = New System.Windows.Forms.PictureBox()
        Me.dgvIcon = New System.Windows.Forms.DataGridView()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColPinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkPinMenu = New System.Windows.Forms.CheckBox()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ptbDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvIcon)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(348, 432)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(256, 20)
        Me.lblTitle.Text = " ตั้งค่าเมนู Shortcut"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 400)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(344, 30)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.Location = New System.Drawing.Point(175, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(54, 26)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Location = New System.Drawing.Point(116, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(51, 26)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ptbDown)
        Me.Panel2.Controls.Add(Me.ptbUp)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(315, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(31, 372)
        Me.Panel2.TabIndex = 1
        '
        'ptbDown
        '
        Me.ptbDown.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ptbDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptbDown.Image = CType(resources.GetObject("ptbDown.Image"), System.Drawing.Image)
        Me.ptbDown.Location = New System.Drawing.Point(4, 188)
        Me.ptbDown.Name = "ptbDown"
        Me.ptbDown.Size = New System.Drawing.Size(24, 28)
        Me.ptbDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptbDown.TabIndex = 3
        Me.ptbDown.TabStop = False
        '
        'ptbUp
        '
        Me.ptbUp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ptbUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptbUp.Image = CType(resources.GetObject("ptbUp.Image"), System.Drawing.Image)
        Me.ptbUp.Location = New System.Drawing.Point(4, 157)
        Me.ptbUp.Name = "ptbUp"
        Me.ptbUp.Size = New System.Drawing.Size(24, 28)
        Me.ptbUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptbUp.TabIndex = 2
        Me.ptbUp.TabStop = False
        '
        'dgvIcon
        '
        Me.dgvIcon.AllowUserToAddRows = False
        Me.dgvIcon.AllowUserToDeleteRows = False
        Me.dgvIcon.AllowUserToResizeColumns = False
        Me.dgvIcon.AllowUserToResizeRows = False
        Me.dgvIcon.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvIcon.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvIcon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvIcon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIcon.ColumnHeadersVisible = False
        Me.dgvIcon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTitle, Me.ColEdit, Me.ColDel, Me.ColPinID})
        Me.dgvIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvIcon.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvIcon.Location = New System.Drawing.Point(2, 28)
        Me.dgvIcon.Name = "dgvIcon"
        Me.dgvIcon.RowHeadersVisible = False
        Me.dgvIcon.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvIcon.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIcon.Size = New System.Drawing.Size(313, 372)
        Me.dgvIcon.TabIndex = 2
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColTitle.HeaderText = "Title"
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColEdit
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColEdit.HeaderText = ""
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.Width = 24
        '
        'ColDel
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColDel.HeaderText = ""
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.Name = "ColDel"
        Me.ColDel.Width = 24
        '
        'ColPinID
        '
        Me.ColPinID.HeaderText = "PinID"
        Me.ColPinID.Name = "ColPinID"
        Me.ColPinID.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkPinMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 26)
        Me.Panel3.TabIndex = 4
        '
        'chkPinMenu
        '
        Me.chkPinMenu.AutoSize = True
        Me.chkPinMenu.Location = New System.Drawing.Point(4, 4)
        Me.chkPinMenu.Name = "chkPinMenu"
        Me.chkPinMenu.Size = New System.Drawing.Size(113, 20)
        Me.chkPinMenu.TabIndex = 0
        Me.chkPinMenu.Text = "ใช้เมนู Shortcut"
        Me.chkPinMenu.UseVisualStyleBackColor = True
        '
        'FrmPinConfig
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(352, 456)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimizeBox = False
        Me.Name = "FrmPinConfig"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " ตั้งค่าเมนู Shortcut"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.ptbDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvIcon As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ptbDown As PictureBox
    Friend WithEvents ptbUp As PictureBox
    Friend WithEvents ColTitle As DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As DataGridViewImageColumn
    Friend WithEvents ColDel As DataGridViewImageColumn
    Friend WithEvents ColPinID As DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chkPinMenu As CheckBox
End Class
