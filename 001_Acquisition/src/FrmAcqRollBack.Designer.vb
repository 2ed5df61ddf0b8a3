<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAcqRollBack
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Sct = New System.Windows.Forms.SplitContainer()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEditOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFormat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOfficerid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvTransec = New System.Windows.Forms.DataGridView()
        Me.ColTranNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcqName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltranid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPostData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColACQRECID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEditIDFK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btRollback = New System.Windows.Forms.Button()
        Me.HeaderNameL2 = New System.Windows.Forms.Label()
        Me.HeaderNameL1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.Sct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sct.Panel1.SuspendLayout()
        Me.Sct.Panel2.SuspendLayout()
        Me.Sct.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvTransec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(1366, 512)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(1109, 20)
        Me.lblTitle.Text = "RollBack"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1362, 508)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Sct)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1362, 508)
        Me.Panel3.TabIndex = 9
        '
        'Sct
        '
        Me.Sct.BackColor = System.Drawing.Color.DarkGray
        Me.Sct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sct.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Sct.Location = New System.Drawing.Point(0, 0)
        Me.Sct.Name = "Sct"
        '
        'Sct.Panel1
        '
        Me.Sct.Panel1.Controls.Add(Me.dgvHistory)
        Me.Sct.Panel1.Controls.Add(Me.Panel2)
        '
        'Sct.Panel2
        '
        Me.Sct.Panel2.Controls.Add(Me.dgvTransec)
        Me.Sct.Panel2.Controls.Add(Me.Panel4)
        Me.Sct.Size = New System.Drawing.Size(1362, 508)
        Me.Sct.SplitterDistance = 547
        Me.Sct.TabIndex = 15
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToResizeRows = False
        Me.dgvHistory.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColEditDate, Me.ColEditOfficer, Me.ColFormat, Me.ColEditID, Me.ColOfficerid})
        Me.dgvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistory.Location = New System.Drawing.Point(0, 58)
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.RowHeadersVisible = False
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHistory.Size = New System.Drawing.Size(547, 450)
        Me.dgvHistory.TabIndex = 9
        '
        'ColNo
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColNo.HeaderText = "ลำดับ"
        Me.ColNo.MinimumWidth = 50
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 50
        '
        'ColEditDate
        '
        Me.ColEditDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColEditDate.DefaultCellStyle = DataGridViewCellStyle17
        Me.ColEditDate.HeaderText = "EditDate"
        Me.ColEditDate.MinimumWidth = 100
        Me.ColEditDate.Name = "ColEditDate"
        Me.ColEditDate.ReadOnly = True
        '
        'ColEditOfficer
        '
        Me.ColEditOfficer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEditOfficer.HeaderText = "Officer"
        Me.ColEditOfficer.MinimumWidth = 100
        Me.ColEditOfficer.Name = "ColEditOfficer"
        Me.ColEditOfficer.ReadOnly = True
        '
        'ColFormat
        '
        Me.ColFormat.HeaderText = "Format"
        Me.ColFormat.MinimumWidth = 115
        Me.ColFormat.Name = "ColFormat"
        Me.ColFormat.ReadOnly = True
        Me.ColFormat.Width = 115
        '
        'ColEditID
        '
        Me.ColEditID.HeaderText = "EditID"
        Me.ColEditID.Name = "ColEditID"
        Me.ColEditID.ReadOnly = True
        Me.ColEditID.Visible = False
        '
        'ColOfficerid
        '
        Me.ColOfficerid.HeaderText = "Officerid"
        Me.ColOfficerid.Name = "ColOfficerid"
        Me.ColOfficerid.ReadOnly = True
        Me.ColOfficerid.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.dtpFrom)
        Me.Panel2.Controls.Add(Me.dtpTo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnSearch)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(547, 58)
        Me.Panel2.TabIndex = 0
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(256, 20)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(175, 23)
        Me.dtpFrom.TabIndex = 17
        '
        'dtpTo
        '
        Me.dtpTo.Enabled = False
        Me.dtpTo.Location = New System.Drawing.Point(8, 20)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(175, 23)
        Me.dtpTo.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(189, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "ย้อนไปถึง"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(447, 19)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(30, 28)
        Me.btnSearch.TabIndex = 15
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dgvTransec
        '
        Me.dgvTransec.AllowUserToAddRows = False
        Me.dgvTransec.AllowUserToDeleteRows = False
        Me.dgvTransec.AllowUserToResizeRows = False
        Me.dgvTransec.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTransec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvTransec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTransec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTranNo, Me.ColAcqName, Me.Coltranid, Me.ColPreData, Me.ColPostData, Me.ColACQRECID, Me.ColEditIDFK})
        Me.dgvTransec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTransec.Location = New System.Drawing.Point(0, 58)
        Me.dgvTransec.MultiSelect = False
        Me.dgvTransec.Name = "dgvTransec"
        Me.dgvTransec.ReadOnly = True
        Me.dgvTransec.RowHeadersVisible = False
        Me.dgvTransec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTransec.Size = New System.Drawing.Size(811, 450)
        Me.dgvTransec.TabIndex = 8
        '
        'ColTranNo
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTranNo.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColTranNo.HeaderText = "ลำดับ"
        Me.ColTranNo.MinimumWidth = 50
        Me.ColTranNo.Name = "ColTranNo"
        Me.ColTranNo.ReadOnly = True
        Me.ColTranNo.Width = 50
        '
        'ColAcqName
        '
        Me.ColAcqName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAcqName.HeaderText = "รายการจัดซื้อ"
        Me.ColAcqName.MinimumWidth = 100
        Me.ColAcqName.Name = "ColAcqName"
        Me.ColAcqName.ReadOnly = True
        '
        'Coltranid
        '
        Me.Coltranid.HeaderText = "tranid"
        Me.Coltranid.Name = "Coltranid"
        Me.Coltranid.ReadOnly = True
        Me.Coltranid.Visible = False
        '
        'ColPreData
        '
        Me.ColPreData.HeaderText = "PreDate"
        Me.ColPreData.Name = "ColPreData"
        Me.ColPreData.ReadOnly = True
        Me.ColPreData.Visible = False
        '
        'ColPostData
        '
        Me.ColPostData.HeaderText = "PostData"
        Me.ColPostData.Name = "ColPostData"
        Me.ColPostData.ReadOnly = True
        Me.ColPostData.Visible = False
        '
        'ColACQRECID
        '
        Me.ColACQRECID.HeaderText = "ACQRECID"
        Me.ColACQRECID.Name = "ColACQRECID"
        Me.ColACQRECID.ReadOnly = True
        Me.ColACQRECID.Visible = False
        '
        'ColEditIDFK
        '
        Me.ColEditIDFK.HeaderText = "EditIDFK"
        Me.ColEditIDFK.Name = "ColEditIDFK"
        Me.ColEditIDFK.ReadOnly = True
        Me.ColEditIDFK.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(811, 58)
        Me.Panel4.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btRollback, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.HeaderNameL2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.HeaderNameL1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(811, 58)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'btRollback
        '
        Me.btRollback.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btRollback.FlatAppearance.BorderSize = 0
        Me.btRollback.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btRollback.Image = My.Resources.Resources.Undo32x32
        Me.btRollback.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btRollback.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btRollback.Location = New System.Drawing.Point(745, 3)
        Me.btRollback.Name = "btRollback"
        Me.TableLayoutPanel1.SetRowSpan(Me.btRollback, 2)
        Me.btRollback.Size = New System.Drawing.Size(63, 52)
        Me.btRollback.TabIndex = 15
        Me.btRollback.Text = "Rollback"
        Me.btRollback.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btRollback.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btRollback.UseVisualStyleBackColor = True
        Me.btRollback.Visible = False
        '
        'HeaderNameL2
        '
        Me.HeaderNameL2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HeaderNameL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderNameL2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.HeaderNameL2.Location = New System.Drawing.Point(3, 29)
        Me.HeaderNameL2.Name = "HeaderNameL2"
        Me.HeaderNameL2.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.HeaderNameL2.Size = New System.Drawing.Size(735, 29)
        Me.HeaderNameL2.TabIndex = 16
        '
        'HeaderNameL1
        '
        Me.HeaderNameL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderNameL1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HeaderNameL1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.HeaderNameL1.Location = New System.Drawing.Point(3, 0)
        Me.HeaderNameL1.Name = "HeaderNameL1"
        Me.HeaderNameL1.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.HeaderNameL1.Size = New System.Drawing.Size(735, 27)
        Me.HeaderNameL1.TabIndex = 16
        Me.HeaderNameL1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FrmAcqRollBack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 536)
        Me.Name = "FrmAcqRollBack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RollBack"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Sct.Panel1.ResumeLayout(False)
        Me.Sct.Panel2.ResumeLayout(False)
        CType(Me.Sct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sct.ResumeLayout(False)
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvTransec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvTransec As System.Windows.Forms.DataGridView
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEditOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFormat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOfficerid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Sct As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents HeaderNameL1 As System.Windows.Forms.Label
    Friend WithEvents btRollback As System.Windows.Forms.Button
    Friend WithEvents HeaderNameL2 As System.Windows.Forms.Label
    Friend WithEvents ColTranNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcqName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltranid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPostData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColACQRECID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEditIDFK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
