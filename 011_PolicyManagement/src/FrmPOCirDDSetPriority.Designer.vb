<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirDDSetPriority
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvPriority = New System.Windows.Forms.DataGridView()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPriority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MnuDel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.lblhelp = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuDel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(337, 386)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(92, 20)
        Me.lblTitle.Text = "ระดับความสำคัญ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvPriority)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 382)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'dgvPriority
        '
        Me.dgvPriority.AllowUserToAddRows = False
        Me.dgvPriority.AllowUserToResizeColumns = False
        Me.dgvPriority.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPriority.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPriority.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPriority.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPriority.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPriority.ColumnHeadersVisible = False
        Me.dgvPriority.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTime, Me.ColData, Me.colPriority})
        Me.dgvPriority.ContextMenuStrip = Me.MnuDel
        Me.dgvPriority.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPriority.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPriority.Location = New System.Drawing.Point(3, 100)
        Me.dgvPriority.MultiSelect = False
        Me.dgvPriority.Name = "dgvPriority"
        Me.dgvPriority.RowHeadersVisible = False
        Me.dgvPriority.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvPriority.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPriority.Size = New System.Drawing.Size(292, 246)
        Me.dgvPriority.TabIndex = 36
        '
        'ColTime
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColTime.HeaderText = "ระดับความสำคัญ"
        Me.ColTime.Name = "ColTime"
        Me.ColTime.ReadOnly = True
        Me.ColTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColTime.Width = 40
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColData.HeaderText = "ชื่อ"
        Me.ColData.MaxInputLength = 20
        Me.ColData.Name = "ColData"
        Me.ColData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPriority
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.colPriority.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPriority.HeaderText = ""
        Me.colPriority.Name = "colPriority"
        Me.colPriority.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPriority.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPriority.Width = 20
        '
        'MnuDel
        '
        Me.MnuDel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdInsert, Me.cmdDel})
        Me.MnuDel.Name = "MnuDel"
        Me.MnuDel.Size = New System.Drawing.Size(118, 48)
        '
        'cmdInsert
        '
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.Size = New System.Drawing.Size(117, 22)
        Me.cmdInsert.Text = "แทรกแถว"
        '
        'cmdDel
        '
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(117, 22)
        Me.cmdDel.Text = "ลบแถว"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDown)
        Me.Panel1.Controls.Add(Me.btnUp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(295, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(37, 246)
        Me.Panel1.TabIndex = 38
        '
        'btnDown
        '
        Me.btnDown.BackgroundImage = My.Resources.Resources.Down32
        Me.btnDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDown.Location = New System.Drawing.Point(2, 87)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(33, 29)
        Me.btnDown.TabIndex = 26
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.BackgroundImage = My.Resources.Resources.Up32
        Me.btnUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp.Location = New System.Drawing.Point(2, 57)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(33, 29)
        Me.btnUp.TabIndex = 25
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOK, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 346)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(329, 33)
        Me.TableLayoutPanel2.TabIndex = 37
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(265, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCancel.Size = New System.Drawing.Size(57, 27)
        Me.btnCancel.TabIndex = 38
        Me.btnCancel.Text = "ลบ"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(202, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(57, 27)
        Me.btnOK.TabIndex = 39
        Me.btnOK.Text = "บันทึก"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblTimes, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTime, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblhelp, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(329, 81)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'lblTimes
        '
        Me.lblTimes.AutoSize = True
        Me.lblTimes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTimes.Location = New System.Drawing.Point(3, 0)
        Me.lblTimes.Name = "lblTimes"
        Me.lblTimes.Size = New System.Drawing.Size(132, 16)
        Me.lblTimes.TabIndex = 1
        Me.lblTimes.Text = "จำนวนระดับความสำคัญ"
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.SystemColors.Info
        Me.txtTime.Location = New System.Drawing.Point(141, 3)
        Me.txtTime.MaxLength = 2
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(50, 23)
        Me.txtTime.TabIndex = 0
        '
        'lblhelp
        '
        Me.lblhelp.BackColor = System.Drawing.SystemColors.Info
        Me.lblhelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblhelp, 3)
        Me.lblhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblhelp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblhelp.Location = New System.Drawing.Point(3, 29)
        Me.lblhelp.Name = "lblhelp"
        Me.lblhelp.Size = New System.Drawing.Size(318, 49)
        Me.lblhelp.TabIndex = 3
        Me.lblhelp.Text = "กำหนดระดับความสำคัญไม่เกิน 10 ระดับ เรียงจากสูงสุดไปต่ำสุด"
        '
        'FrmPOCirDDSetPriority
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 410)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmPOCirDDSetPriority"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ระดับความสำคัญ"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuDel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPriority As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTimes As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents lblhelp As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents MnuDel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPriority As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
