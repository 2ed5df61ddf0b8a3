<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMediaLink
    Inherits BelsaVik._inheritForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvLink = New System.Windows.Forms.DataGridView()
        Me.ColBibID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pnlTool = New System.Windows.Forms.Panel()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.bgwCheck = New System.ComponentModel.BackgroundWorker()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTool.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvLink)
        Me.pnlBackground.Controls.Add(Me.pnlTool)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'dgvLink
        '
        Me.dgvLink.AllowUserToAddRows = False
        Me.dgvLink.AllowUserToDeleteRows = False
        Me.dgvLink.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLink.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBibID, Me.ColLine, Me.ColUrl, Me.ColStatus, Me.ColData, Me.ColEdit})
        Me.dgvLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLink.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLink.Name = "dgvLink"
        Me.dgvLink.RowHeadersVisible = False
        Me.dgvLink.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLink.TabIndex = 1
        '
        'ColBibID
        '
        Me.ColBibID.HeaderText = "Bib ID"
        Me.ColBibID.Name = "ColBibID"
        Me.ColBibID.Width = 110
        '
        'ColLine
        '
        Me.ColLine.HeaderText = "Line"
        Me.ColLine.Name = "ColLine"
        Me.ColLine.Visible = False
        '
        'ColUrl
        '
        Me.ColUrl.HeaderText = "URL (856)"
        Me.ColUrl.Name = "ColUrl"
        Me.ColUrl.Width = 380
        '
        'ColStatus
        '
        Me.ColStatus.HeaderText = "Status"
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.Width = 120
        '
        'ColData
        '
        Me.ColData.HeaderText = "Data"
        Me.ColData.Name = "ColData"
        Me.ColData.Visible = False
        '
        'ColEdit
        '
        Me.ColEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEdit.HeaderText = " "
        Me.ColEdit.Name = "ColEdit"
        Me.ColEdit.Text = "Edit"
        Me.ColEdit.UseColumnTextForButtonValue = True
        '
        'pnlTool
        '
        Me.pnlTool.Controls.Add(Me.btnCheck)
        Me.pnlTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTool.Name = "pnlTool"
        Me.pnlTool.Size = New System.Drawing.Size(736, 34)
        Me.pnlTool.TabIndex = 0
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(4, 4)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(120, 26)
        Me.btnCheck.TabIndex = 0
        Me.btnCheck.Text = "Check links"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'bgwCheck
        '
        Me.bgwCheck.WorkerReportsProgress = True
        '
        'FrmMediaLink
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Name = "FrmMediaLink"
        Me.Text = "รายการตรวจสอบ URL (856)"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTool.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvLink As System.Windows.Forms.DataGridView
    Friend WithEvents ColBibID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents pnlTool As System.Windows.Forms.Panel
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents bgwCheck As System.ComponentModel.BackgroundWorker
End Class
