<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManageAddLocationLink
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DgvLocationPoint = New System.Windows.Forms.DataGridView()
        Me.ColPLocationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLocationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPLTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbxPLSearch = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DgvLocationPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(402, 415)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(294, 20)
        Me.lblTitle.Text = "Search Location"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DgvLocationPoint, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(398, 411)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DgvLocationPoint
        '
        Me.DgvLocationPoint.AllowUserToAddRows = False
        Me.DgvLocationPoint.AllowUserToDeleteRows = False
        Me.DgvLocationPoint.AllowUserToResizeRows = False
        Me.DgvLocationPoint.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLocationPoint.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLocationPoint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLocationPoint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPLocationID, Me.ColPLocationName, Me.ColPLTypeID, Me.ColPLTypeName})
        Me.DgvLocationPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvLocationPoint.Location = New System.Drawing.Point(3, 53)
        Me.DgvLocationPoint.MultiSelect = False
        Me.DgvLocationPoint.Name = "DgvLocationPoint"
        Me.DgvLocationPoint.ReadOnly = True
        Me.DgvLocationPoint.RowHeadersVisible = False
        Me.DgvLocationPoint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvLocationPoint.Size = New System.Drawing.Size(392, 320)
        Me.DgvLocationPoint.TabIndex = 10
        '
        'ColPLocationID
        '
        Me.ColPLocationID.HeaderText = "ColILocD"
        Me.ColPLocationID.MinimumWidth = 40
        Me.ColPLocationID.Name = "ColPLocationID"
        Me.ColPLocationID.ReadOnly = True
        Me.ColPLocationID.Visible = False
        Me.ColPLocationID.Width = 40
        '
        'ColPLocationName
        '
        Me.ColPLocationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColPLocationName.HeaderText = "Point Name"
        Me.ColPLocationName.Name = "ColPLocationName"
        Me.ColPLocationName.ReadOnly = True
        '
        'ColPLTypeID
        '
        Me.ColPLTypeID.HeaderText = "TypeID"
        Me.ColPLTypeID.Name = "ColPLTypeID"
        Me.ColPLTypeID.ReadOnly = True
        Me.ColPLTypeID.Visible = False
        '
        'ColPLTypeName
        '
        Me.ColPLTypeName.HeaderText = "TypeName"
        Me.ColPLTypeName.Name = "ColPLTypeName"
        Me.ColPLTypeName.ReadOnly = True
        Me.ColPLTypeName.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 13)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(385, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "สืบค้น"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tbxPLSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(49, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(326, 28)
        Me.Panel1.TabIndex = 1
        '
        'tbxPLSearch
        '
        Me.tbxPLSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxPLSearch.Location = New System.Drawing.Point(0, 0)
        Me.tbxPLSearch.Name = "tbxPLSearch"
        Me.tbxPLSearch.Size = New System.Drawing.Size(326, 23)
        Me.tbxPLSearch.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btOk)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 379)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(392, 29)
        Me.Panel2.TabIndex = 1
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(188, 4)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cencel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(107, 4)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "OK"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'FrmPOCirRDManageAddLocationLink
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(406, 439)
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirRDManageAddLocationLink"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Location"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DgvLocationPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbxPLSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents DgvLocationPoint As System.Windows.Forms.DataGridView
    Friend WithEvents ColPLocationID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPLocationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPLTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPLTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
