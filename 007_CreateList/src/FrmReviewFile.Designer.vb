<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReviewFile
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvRecord = New System.Windows.Forms.DataGridView()
        Me.coldel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colview = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRvfName = New System.Windows.Forms.TextBox()
        Me.chkRvfPrivacy = New System.Windows.Forms.CheckBox()
        Me.txtRvfDesc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRvftype = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnRvfSaveAs = New System.Windows.Forms.Button()
        Me.btnRvfSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(479, 20)
        Me.lblTitle.Text = "Review File"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvRecord)
        Me.Panel3.Controls.Add(Me.lblTotal)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(2, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Panel3.Size = New System.Drawing.Size(732, 314)
        Me.Panel3.TabIndex = 3
        '
        'dgvRecord
        '
        Me.dgvRecord.AllowUserToAddRows = False
        Me.dgvRecord.AllowUserToDeleteRows = False
        Me.dgvRecord.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRecord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRecord.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvRecord.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRecord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coldel, Me.colview, Me.ColNo})
        Me.dgvRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRecord.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRecord.Location = New System.Drawing.Point(4, 25)
        Me.dgvRecord.Name = "dgvRecord"
        Me.dgvRecord.RowHeadersVisible = False
        Me.dgvRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecord.Size = New System.Drawing.Size(728, 289)
        Me.dgvRecord.TabIndex = 2
        '
        'coldel
        '
        Me.coldel.HeaderText = ""
        Me.coldel.Image = My.Resources.Resources.GridDelete16
        Me.coldel.Name = "coldel"
        Me.coldel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coldel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.coldel.ToolTipText = "remove record"
        Me.coldel.Width = 30
        '
        'colview
        '
        Me.colview.HeaderText = ""
        Me.colview.Image = My.Resources.Resources.ViewCard16
        Me.colview.Name = "colview"
        Me.colview.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colview.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colview.ToolTipText = "view data"
        Me.colview.Width = 30
        '
        'ColNo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColNo.HeaderText = "No."
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNo.Width = 40
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTotal.Location = New System.Drawing.Point(4, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Padding = New System.Windows.Forms.Padding(0, 4, 0, 5)
        Me.lblTotal.Size = New System.Drawing.Size(89, 25)
        Me.lblTotal.TabIndex = 0
        Me.lblTotal.Text = "Total 0 record"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 249.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRvfName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkRvfPrivacy, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRvfDesc, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRvftype, 5, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(732, 83)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(334, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(14, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "*"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(110, 29)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Review file name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRvfName
        '
        Me.txtRvfName.Location = New System.Drawing.Point(119, 3)
        Me.txtRvfName.Name = "txtRvfName"
        Me.txtRvfName.Size = New System.Drawing.Size(209, 23)
        Me.txtRvfName.TabIndex = 2
        '
        'chkRvfPrivacy
        '
        Me.chkRvfPrivacy.AutoSize = True
        Me.chkRvfPrivacy.Location = New System.Drawing.Point(354, 3)
        Me.chkRvfPrivacy.Name = "chkRvfPrivacy"
        Me.chkRvfPrivacy.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.chkRvfPrivacy.Size = New System.Drawing.Size(67, 22)
        Me.chkRvfPrivacy.TabIndex = 3
        Me.chkRvfPrivacy.Text = "Privacy"
        Me.chkRvfPrivacy.UseVisualStyleBackColor = True
        '
        'txtRvfDesc
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtRvfDesc, 3)
        Me.txtRvfDesc.Location = New System.Drawing.Point(119, 32)
        Me.txtRvfDesc.Multiline = True
        Me.txtRvfDesc.Name = "txtRvfDesc"
        Me.txtRvfDesc.Size = New System.Drawing.Size(309, 48)
        Me.txtRvfDesc.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(110, 54)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Description"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(434, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(40, 29)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRvftype
        '
        Me.txtRvftype.Location = New System.Drawing.Point(480, 3)
        Me.txtRvftype.Name = "txtRvftype"
        Me.txtRvftype.ReadOnly = True
        Me.txtRvftype.Size = New System.Drawing.Size(119, 23)
        Me.txtRvftype.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnExport)
        Me.Panel2.Controls.Add(Me.btnRvfSaveAs)
        Me.Panel2.Controls.Add(Me.btnRvfSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(2, 399)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(732, 35)
        Me.Panel2.TabIndex = 4
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(375, 4)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(112, 28)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnRvfSaveAs
        '
        Me.btnRvfSaveAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRvfSaveAs.Location = New System.Drawing.Point(613, 4)
        Me.btnRvfSaveAs.Name = "btnRvfSaveAs"
        Me.btnRvfSaveAs.Size = New System.Drawing.Size(112, 28)
        Me.btnRvfSaveAs.TabIndex = 2
        Me.btnRvfSaveAs.Text = "Save As"
        Me.btnRvfSaveAs.UseVisualStyleBackColor = True
        '
        'btnRvfSave
        '
        Me.btnRvfSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRvfSave.Location = New System.Drawing.Point(493, 4)
        Me.btnRvfSave.Name = "btnRvfSave"
        Me.btnRvfSave.Size = New System.Drawing.Size(112, 28)
        Me.btnRvfSave.TabIndex = 1
        Me.btnRvfSave.Text = "Save Review file"
        Me.btnRvfSave.UseVisualStyleBackColor = True
        '
        'FrmReviewFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmReviewFile"
        Me.Text = "Review File"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvRecord As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRvfName As System.Windows.Forms.TextBox
    Friend WithEvents chkRvfPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents txtRvfDesc As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnRvfSaveAs As System.Windows.Forms.Button
    Friend WithEvents btnRvfSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRvftype As System.Windows.Forms.TextBox
    Friend WithEvents coldel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colview As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
