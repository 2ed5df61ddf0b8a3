<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSDTimes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDDSDTimes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtptime = New System.Windows.Forms.DateTimePicker()
        Me.chkD2 = New System.Windows.Forms.CheckBox()
        Me.chkD1 = New System.Windows.Forms.CheckBox()
        Me.chkD0 = New System.Windows.Forms.CheckBox()
        Me.chkD6 = New System.Windows.Forms.CheckBox()
        Me.chkD4 = New System.Windows.Forms.CheckBox()
        Me.chkD5 = New System.Windows.Forms.CheckBox()
        Me.chkD3 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.dgvtimes = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.coltime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvtimes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(523, 244)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(282, 20)
        Me.lblTitle.Text = "ตั้งค่าเวลา"
        '
        'dtptime
        '
        Me.dtptime.CustomFormat = "HH:mm"
        Me.dtptime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtptime.Location = New System.Drawing.Point(41, 3)
        Me.dtptime.Name = "dtptime"
        Me.dtptime.ShowUpDown = True
        Me.dtptime.Size = New System.Drawing.Size(89, 23)
        Me.dtptime.TabIndex = 0
        Me.dtptime.Value = New Date(2017, 11, 13, 8, 0, 0, 0)
        '
        'chkD2
        '
        Me.chkD2.AutoSize = True
        Me.chkD2.Location = New System.Drawing.Point(81, 55)
        Me.chkD2.Name = "chkD2"
        Me.chkD2.Size = New System.Drawing.Size(75, 20)
        Me.chkD2.TabIndex = 1
        Me.chkD2.Text = "วันอังคาร"
        Me.chkD2.UseVisualStyleBackColor = True
        '
        'chkD1
        '
        Me.chkD1.AutoSize = True
        Me.chkD1.Location = New System.Drawing.Point(81, 29)
        Me.chkD1.Name = "chkD1"
        Me.chkD1.Size = New System.Drawing.Size(71, 20)
        Me.chkD1.TabIndex = 2
        Me.chkD1.Text = "วันจันทร์"
        Me.chkD1.UseVisualStyleBackColor = True
        '
        'chkD0
        '
        Me.chkD0.AutoSize = True
        Me.chkD0.Location = New System.Drawing.Point(81, 3)
        Me.chkD0.Name = "chkD0"
        Me.chkD0.Size = New System.Drawing.Size(80, 20)
        Me.chkD0.TabIndex = 3
        Me.chkD0.Text = "วันอาทิตย์"
        Me.chkD0.UseVisualStyleBackColor = True
        '
        'chkD6
        '
        Me.chkD6.AutoSize = True
        Me.chkD6.Location = New System.Drawing.Point(81, 159)
        Me.chkD6.Name = "chkD6"
        Me.chkD6.Size = New System.Drawing.Size(65, 20)
        Me.chkD6.TabIndex = 4
        Me.chkD6.Text = "วันเสาร์"
        Me.chkD6.UseVisualStyleBackColor = True
        '
        'chkD4
        '
        Me.chkD4.AutoSize = True
        Me.chkD4.Location = New System.Drawing.Point(81, 107)
        Me.chkD4.Name = "chkD4"
        Me.chkD4.Size = New System.Drawing.Size(89, 20)
        Me.chkD4.TabIndex = 5
        Me.chkD4.Text = "วันพฤหัสบดี"
        Me.chkD4.UseVisualStyleBackColor = True
        '
        'chkD5
        '
        Me.chkD5.AutoSize = True
        Me.chkD5.Location = New System.Drawing.Point(81, 133)
        Me.chkD5.Name = "chkD5"
        Me.chkD5.Size = New System.Drawing.Size(63, 20)
        Me.chkD5.TabIndex = 6
        Me.chkD5.Text = "วันศุกร์"
        Me.chkD5.UseVisualStyleBackColor = True
        '
        'chkD3
        '
        Me.chkD3.AutoSize = True
        Me.chkD3.Location = New System.Drawing.Point(81, 81)
        Me.chkD3.Name = "chkD3"
        Me.chkD3.Size = New System.Drawing.Size(57, 20)
        Me.chkD3.TabIndex = 7
        Me.chkD3.Text = "วันพุธ"
        Me.chkD3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 26)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ใช้สำหรับวัน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 30)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "เวลา"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkD6, 1, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(203, 185)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(172, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(253, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.BackgroundImage = CType(resources.GetObject("btnAdd.BackgroundImage"), System.Drawing.Image)
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.Location = New System.Drawing.Point(136, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(24, 24)
        Me.btnAdd.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btnAdd, "เพิ่ม")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'dgvtimes
        '
        Me.dgvtimes.AllowUserToAddRows = False
        Me.dgvtimes.AllowUserToDeleteRows = False
        Me.dgvtimes.AllowUserToResizeColumns = False
        Me.dgvtimes.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvtimes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvtimes.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvtimes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvtimes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coltime, Me.coldel})
        Me.dgvtimes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvtimes.Location = New System.Drawing.Point(3, 80)
        Me.dgvtimes.Name = "dgvtimes"
        Me.dgvtimes.RowHeadersVisible = False
        Me.dgvtimes.Size = New System.Drawing.Size(298, 124)
        Me.dgvtimes.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(209, 207)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ตั้งค่าวัน"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvtimes)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(214, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 207)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ตั้งค่าเวลา"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAdd, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dtptime, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 42)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(298, 38)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Location = New System.Drawing.Point(1, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 37)
        Me.Panel1.TabIndex = 12
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.Help32
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(166, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "สามารถกำหนดเวลาการให้บริการได้มากกว่า 1")
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(298, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "กำหนดเวลาแล้วกดปุ่มเพิ่ม (+) เพื่อตั้งค่าเวลา"
        '
        'coltime
        '
        Me.coltime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.coltime.HeaderText = "เวลาให้บริการ"
        Me.coltime.Name = "coltime"
        Me.coltime.ReadOnly = True
        '
        'coldel
        '
        Me.coldel.HeaderText = ""
        Me.coldel.Image = My.Resources.Resources.GridDelete
        Me.coldel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.coldel.Name = "coldel"
        Me.coldel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coldel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.coldel.Width = 30
        '
        'FrmDDSDTimes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 268)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmDDSDTimes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าเวลา"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvtimes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtptime As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkD6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkD2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dgvtimes As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents coltime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldel As System.Windows.Forms.DataGridViewImageColumn
End Class
