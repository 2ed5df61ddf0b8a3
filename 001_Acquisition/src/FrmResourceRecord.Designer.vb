<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmResourceRecord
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbbKeys = New System.Windows.Forms.ComboBox()
        Me.tbxKeyword = New System.Windows.Forms.TextBox()
        Me.btSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbbLocation = New System.Windows.Forms.ComboBox()
        Me.dgvAcq = New System.Windows.Forms.DataGridView()
        Me.ColAcqCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvWeb = New System.Windows.Forms.DataGridView()
        Me.ColWebID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWebName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWebAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWebISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDb = New System.Windows.Forms.DataGridView()
        Me.ColDbBIBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDbName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDbAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDbISN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvAcq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1425, 719)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(1161, 20)
        Me.lblTitle.Text = "สืบค้นทรัพยากร"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvAcq, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvWeb, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDb, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1421, 715)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(949, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(469, 35)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Database"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 3)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1415, 29)
        Me.Panel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cbbKeys, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tbxKeyword, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btSearch, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1415, 29)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 29)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "คำค้น"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbbKeys
        '
        Me.cbbKeys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbbKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbKeys.FormattingEnabled = True
        Me.cbbKeys.Location = New System.Drawing.Point(47, 3)
        Me.cbbKeys.Name = "cbbKeys"
        Me.cbbKeys.Size = New System.Drawing.Size(194, 24)
        Me.cbbKeys.TabIndex = 1
        '
        'tbxKeyword
        '
        Me.tbxKeyword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxKeyword.Location = New System.Drawing.Point(277, 3)
        Me.tbxKeyword.Name = "tbxKeyword"
        Me.tbxKeyword.Size = New System.Drawing.Size(294, 23)
        Me.tbxKeyword.TabIndex = 2
        '
        'btSearch
        '
        Me.btSearch.Location = New System.Drawing.Point(577, 3)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(75, 23)
        Me.btSearch.TabIndex = 3
        Me.btSearch.Text = "สืบค้น"
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbbLocation, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 13)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(467, 29)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "สาขา"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbbLocation
        '
        Me.cbbLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLocation.FormattingEnabled = True
        Me.cbbLocation.Location = New System.Drawing.Point(45, 3)
        Me.cbbLocation.Name = "cbbLocation"
        Me.cbbLocation.Size = New System.Drawing.Size(419, 24)
        Me.cbbLocation.TabIndex = 1
        '
        'dgvAcq
        '
        Me.dgvAcq.AllowUserToAddRows = False
        Me.dgvAcq.AllowUserToDeleteRows = False
        Me.dgvAcq.AllowUserToResizeColumns = False
        Me.dgvAcq.AllowUserToResizeRows = False
        Me.dgvAcq.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAcq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAcq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAcq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAcqCODE, Me.ColAcqName, Me.ColAcqAuthor, Me.ColAcqISN})
        Me.dgvAcq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAcq.Location = New System.Drawing.Point(476, 118)
        Me.dgvAcq.Name = "dgvAcq"
        Me.dgvAcq.ReadOnly = True
        Me.dgvAcq.RowHeadersVisible = False
        Me.dgvAcq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAcq.Size = New System.Drawing.Size(467, 574)
        Me.dgvAcq.TabIndex = 2
        '
        'ColAcqCODE
        '
        Me.ColAcqCODE.HeaderText = "ACQCODE"
        Me.ColAcqCODE.Name = "ColAcqCODE"
        Me.ColAcqCODE.ReadOnly = True
        '
        'ColAcqName
        '
        Me.ColAcqName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAcqName.HeaderText = "Name"
        Me.ColAcqName.Name = "ColAcqName"
        Me.ColAcqName.ReadOnly = True
        '
        'ColAcqAuthor
        '
        Me.ColAcqAuthor.HeaderText = "Author"
        Me.ColAcqAuthor.Name = "ColAcqAuthor"
        Me.ColAcqAuthor.ReadOnly = True
        '
        'ColAcqISN
        '
        Me.ColAcqISN.HeaderText = "ISN"
        Me.ColAcqISN.Name = "ColAcqISN"
        Me.ColAcqISN.ReadOnly = True
        '
        'dgvWeb
        '
        Me.dgvWeb.AllowUserToAddRows = False
        Me.dgvWeb.AllowUserToDeleteRows = False
        Me.dgvWeb.AllowUserToResizeColumns = False
        Me.dgvWeb.AllowUserToResizeRows = False
        Me.dgvWeb.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWeb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvWeb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColWebID, Me.ColWebName, Me.ColWebAuthor, Me.ColWebISN})
        Me.dgvWeb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWeb.Location = New System.Drawing.Point(3, 118)
        Me.dgvWeb.Name = "dgvWeb"
        Me.dgvWeb.ReadOnly = True
        Me.dgvWeb.RowHeadersVisible = False
        Me.dgvWeb.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWeb.Size = New System.Drawing.Size(467, 574)
        Me.dgvWeb.TabIndex = 2
        '
        'ColWebID
        '
        Me.ColWebID.HeaderText = "ID"
        Me.ColWebID.Name = "ColWebID"
        Me.ColWebID.ReadOnly = True
        '
        'ColWebName
        '
        Me.ColWebName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColWebName.HeaderText = "Name"
        Me.ColWebName.Name = "ColWebName"
        Me.ColWebName.ReadOnly = True
        '
        'ColWebAuthor
        '
        Me.ColWebAuthor.HeaderText = "Author"
        Me.ColWebAuthor.Name = "ColWebAuthor"
        Me.ColWebAuthor.ReadOnly = True
        '
        'ColWebISN
        '
        Me.ColWebISN.HeaderText = "ISN"
        Me.ColWebISN.Name = "ColWebISN"
        Me.ColWebISN.ReadOnly = True
        '
        'dgvDb
        '
        Me.dgvDb.AllowUserToAddRows = False
        Me.dgvDb.AllowUserToDeleteRows = False
        Me.dgvDb.AllowUserToResizeColumns = False
        Me.dgvDb.AllowUserToResizeRows = False
        Me.dgvDb.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDbBIBID, Me.ColDbName, Me.ColDbAuthor, Me.ColDbISN})
        Me.dgvDb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDb.Location = New System.Drawing.Point(949, 118)
        Me.dgvDb.Name = "dgvDb"
        Me.dgvDb.ReadOnly = True
        Me.dgvDb.RowHeadersVisible = False
        Me.dgvDb.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDb.Size = New System.Drawing.Size(469, 574)
        Me.dgvDb.TabIndex = 2
        '
        'ColDbBIBID
        '
        Me.ColDbBIBID.HeaderText = "BIBID"
        Me.ColDbBIBID.Name = "ColDbBIBID"
        Me.ColDbBIBID.ReadOnly = True
        '
        'ColDbName
        '
        Me.ColDbName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDbName.HeaderText = "Name"
        Me.ColDbName.Name = "ColDbName"
        Me.ColDbName.ReadOnly = True
        '
        'ColDbAuthor
        '
        Me.ColDbAuthor.HeaderText = "Author"
        Me.ColDbAuthor.Name = "ColDbAuthor"
        Me.ColDbAuthor.ReadOnly = True
        '
        'ColDbISN
        '
        Me.ColDbISN.HeaderText = "ISN"
        Me.ColDbISN.Name = "ColDbISN"
        Me.ColDbISN.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(467, 35)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Web Suggestions "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(476, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(467, 35)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Acquisition"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(949, 695)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(469, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "ดับเบิ้ลคลิกเพื่อเลือก"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmResourceRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1429, 743)
        Me.Name = "FrmResourceRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สืบค้นทรัพยากร"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvAcq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbbKeys As System.Windows.Forms.ComboBox
    Friend WithEvents tbxKeyword As System.Windows.Forms.TextBox
    Friend WithEvents btSearch As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents dgvAcq As System.Windows.Forms.DataGridView
    Friend WithEvents dgvWeb As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDb As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColAcqCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqISN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWebID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWebName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWebAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWebISN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDbBIBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDbName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDbAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDbISN As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
