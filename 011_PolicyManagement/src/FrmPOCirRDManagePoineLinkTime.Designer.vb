<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManagePoineLinkTime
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DgvPLTime = New System.Windows.Forms.DataGridView()
        Me.ColDayofweek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tbxName = New System.Windows.Forms.TextBox()
        Me.tbxType = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.DTP = New System.Windows.Forms.DateTimePicker()
        Me.cbbDay = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DgvPLTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(457, 403)
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Size = New System.Drawing.Size(349, 20)
        Me.lblTitle.Text = "Point Time"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.37811!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.62189!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(453, 399)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(104, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Point"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(104, 35)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 367)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 29)
        Me.Panel1.TabIndex = 1
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(183, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(97, 3)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "Ok"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.DgvPLTime)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 118)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Panel2.Size = New System.Drawing.Size(447, 243)
        Me.Panel2.TabIndex = 2
        '
        'DgvPLTime
        '
        Me.DgvPLTime.AllowUserToAddRows = False
        Me.DgvPLTime.AllowUserToDeleteRows = False
        Me.DgvPLTime.AllowUserToResizeRows = False
        Me.DgvPLTime.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPLTime.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvPLTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPLTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDayofweek, Me.ColDay, Me.ColTime, Me.ColDel})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvPLTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvPLTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvPLTime.Location = New System.Drawing.Point(10, 0)
        Me.DgvPLTime.MultiSelect = False
        Me.DgvPLTime.Name = "DgvPLTime"
        Me.DgvPLTime.ReadOnly = True
        Me.DgvPLTime.RowHeadersVisible = False
        Me.DgvPLTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPLTime.Size = New System.Drawing.Size(427, 243)
        Me.DgvPLTime.TabIndex = 10
        '
        'ColDayofweek
        '
        Me.ColDayofweek.HeaderText = "Dayofweek"
        Me.ColDayofweek.Name = "ColDayofweek"
        Me.ColDayofweek.ReadOnly = True
        Me.ColDayofweek.Visible = False
        '
        'ColDay
        '
        Me.ColDay.FillWeight = 50.76142!
        Me.ColDay.HeaderText = "Day"
        Me.ColDay.MinimumWidth = 100
        Me.ColDay.Name = "ColDay"
        Me.ColDay.ReadOnly = True
        '
        'ColTime
        '
        Me.ColTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColTime.FillWeight = 149.2386!
        Me.ColTime.HeaderText = "Time"
        Me.ColTime.Name = "ColTime"
        Me.ColTime.ReadOnly = True
        '
        'ColDel
        '
        Me.ColDel.HeaderText = ""
        Me.ColDel.MinimumWidth = 40
        Me.ColDel.Name = "ColDel"
        Me.ColDel.ReadOnly = True
        Me.ColDel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDel.Width = 40
        '
        'tbxName
        '
        Me.tbxName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxName.Enabled = False
        Me.tbxName.Location = New System.Drawing.Point(113, 13)
        Me.tbxName.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.tbxName.Name = "tbxName"
        Me.tbxName.Size = New System.Drawing.Size(330, 23)
        Me.tbxName.TabIndex = 3
        '
        'tbxType
        '
        Me.tbxType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxType.Enabled = False
        Me.tbxType.Location = New System.Drawing.Point(113, 48)
        Me.tbxType.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.tbxType.Name = "tbxType"
        Me.tbxType.Size = New System.Drawing.Size(330, 23)
        Me.tbxType.TabIndex = 9
        '
        'Panel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.btAdd)
        Me.Panel3.Controls.Add(Me.DTP)
        Me.Panel3.Controls.Add(Me.cbbDay)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 83)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(447, 29)
        Me.Panel3.TabIndex = 10
        '
        'btAdd
        '
        Me.btAdd.FlatAppearance.BorderSize = 0
        Me.btAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAdd.Image = My.Resources.FormAdd24
        Me.btAdd.Location = New System.Drawing.Point(242, 0)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(24, 24)
        Me.btAdd.TabIndex = 2
        Me.btAdd.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btAdd.UseVisualStyleBackColor = True
        '
        'DTP
        '
        Me.DTP.CustomFormat = "HH:mm"
        Me.DTP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP.Location = New System.Drawing.Point(166, 3)
        Me.DTP.Name = "DTP"
        Me.DTP.ShowUpDown = True
        Me.DTP.Size = New System.Drawing.Size(70, 23)
        Me.DTP.TabIndex = 1
        '
        'cbbDay
        '
        Me.cbbDay.FormattingEnabled = True
        Me.cbbDay.Location = New System.Drawing.Point(78, 2)
        Me.cbbDay.Name = "cbbDay"
        Me.cbbDay.Size = New System.Drawing.Size(82, 24)
        Me.cbbDay.TabIndex = 0
        '
        'FrmPOCirRDManagePoineLinkTime
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(461, 427)
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirRDManagePoineLinkTime"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Point Time"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DgvPLTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbxName As System.Windows.Forms.TextBox
    Friend WithEvents DgvPLTime As System.Windows.Forms.DataGridView
    Friend WithEvents tbxType As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cbbDay As System.Windows.Forms.ComboBox
    Friend WithEvents btAdd As System.Windows.Forms.Button
    Friend WithEvents DTP As System.Windows.Forms.DateTimePicker
    Friend WithEvents ColDayofweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
End Class
