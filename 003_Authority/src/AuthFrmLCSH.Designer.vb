<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmLCSH
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvHeadingView = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSearchRecord = New System.Windows.Forms.Button()
        Me.btnShowSim = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Size = New System.Drawing.Size(495, 430)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(254, 20)
        Me.lblTitle.Text = "AuthFrmLCSH"
        '
        'dgvHeadingView
        '
        Me.dgvHeadingView.AllowUserToAddRows = False
        Me.dgvHeadingView.AllowUserToDeleteRows = False
        Me.dgvHeadingView.AllowUserToResizeColumns = False
        Me.dgvHeadingView.AllowUserToResizeRows = False
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvHeadingView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHeadingView.BackgroundColor = System.Drawing.Color.White
        Me.dgvHeadingView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHeadingView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvHeadingView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvHeadingView.ColumnHeadersVisible = False
        Me.dgvHeadingView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHeadingView.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHeadingView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHeadingView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHeadingView.Location = New System.Drawing.Point(0, 92)
        Me.dgvHeadingView.MultiSelect = False
        Me.dgvHeadingView.Name = "dgvHeadingView"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvHeadingView.RowHeadersVisible = False
        Me.dgvHeadingView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHeadingView.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadingView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeadingView.Size = New System.Drawing.Size(485, 312)
        Me.dgvHeadingView.TabIndex = 24
        '
        'Col1
        '
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.Col1.DefaultCellStyle = DataGridViewCellStyle15
        Me.Col1.HeaderText = "Column2"
        Me.Col1.Name = "Col1"
        Me.Col1.Width = 20
        '
        'Col2
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.Col2.DefaultCellStyle = DataGridViewCellStyle16
        Me.Col2.HeaderText = "Column2"
        Me.Col2.Name = "Col2"
        Me.Col2.Width = 50
        '
        'Col3
        '
        Me.Col3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.Col3.DefaultCellStyle = DataGridViewCellStyle17
        Me.Col3.HeaderText = "Column2"
        Me.Col3.Name = "Col3"
        '
        'Col4
        '
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.Col4.DefaultCellStyle = DataGridViewCellStyle18
        Me.Col4.HeaderText = "Column2"
        Me.Col4.Name = "Col4"
        Me.Col4.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(491, 426)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รายการโยง"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvHeadingView)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 404)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblHeading, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 68)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(485, 24)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeading.Location = New System.Drawing.Point(3, 0)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(479, 24)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSearchRecord)
        Me.Panel2.Controls.Add(Me.btnShowSim)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(485, 56)
        Me.Panel2.TabIndex = 27
        '
        'btnSearchRecord
        '
        Me.btnSearchRecord.BackColor = System.Drawing.Color.Transparent
        Me.btnSearchRecord.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSearchRecord.FlatAppearance.BorderSize = 0
        Me.btnSearchRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchRecord.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchRecord.Image = Global.Authority.My.Resources.Resources.Print24
        Me.btnSearchRecord.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSearchRecord.Location = New System.Drawing.Point(52, 4)
        Me.btnSearchRecord.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnSearchRecord.Name = "btnSearchRecord"
        Me.btnSearchRecord.Size = New System.Drawing.Size(44, 48)
        Me.btnSearchRecord.TabIndex = 46
        Me.btnSearchRecord.Text = "Print"
        Me.btnSearchRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSearchRecord.UseVisualStyleBackColor = False
        '
        'btnShowSim
        '
        Me.btnShowSim.BackColor = System.Drawing.Color.Transparent
        Me.btnShowSim.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnShowSim.FlatAppearance.BorderSize = 0
        Me.btnShowSim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowSim.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowSim.Image = Global.Authority.My.Resources.Resources.Export24
        Me.btnShowSim.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnShowSim.Location = New System.Drawing.Point(4, 4)
        Me.btnShowSim.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnShowSim.Name = "btnShowSim"
        Me.btnShowSim.Size = New System.Drawing.Size(44, 48)
        Me.btnShowSim.TabIndex = 45
        Me.btnShowSim.Text = "Export"
        Me.btnShowSim.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnShowSim.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(485, 12)
        Me.Panel3.TabIndex = 28
        '
        'AuthFrmLCSH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 454)
        Me.Name = "AuthFrmLCSH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmLCSH"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvHeadingView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvHeadingView As System.Windows.Forms.DataGridView
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnShowSim As System.Windows.Forms.Button
    Friend WithEvents btnSearchRecord As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
