<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRecordHandle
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
        Me.dgvRecord = New System.Windows.Forms.DataGridView()
        Me.ColRecordID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSince = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOfficer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRelease = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvRecord)
        Me.pnlBackground.Size = New System.Drawing.Size(736, 436)
        '
        'dgvRecord
        '
        Me.dgvRecord.AllowUserToAddRows = False
        Me.dgvRecord.AllowUserToDeleteRows = False
        Me.dgvRecord.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvRecord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRecordID, Me.ColUser, Me.ColIP, Me.ColSince, Me.ColOfficer, Me.ColRelease})
        Me.dgvRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRecord.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRecord.Name = "dgvRecord"
        Me.dgvRecord.RowHeadersVisible = False
        Me.dgvRecord.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecord.TabIndex = 0
        '
        'ColRecordID
        '
        Me.ColRecordID.HeaderText = "Record ID"
        Me.ColRecordID.Name = "ColRecordID"
        Me.ColRecordID.Width = 150
        '
        'ColUser
        '
        Me.ColUser.HeaderText = "Username"
        Me.ColUser.Name = "ColUser"
        Me.ColUser.Width = 150
        '
        'ColIP
        '
        Me.ColIP.HeaderText = "IP address"
        Me.ColIP.Name = "ColIP"
        Me.ColIP.Width = 130
        '
        'ColSince
        '
        Me.ColSince.HeaderText = "In use since"
        Me.ColSince.Name = "ColSince"
        Me.ColSince.Width = 160
        '
        'ColOfficer
        '
        Me.ColOfficer.HeaderText = "Officer ID"
        Me.ColOfficer.Name = "ColOfficer"
        Me.ColOfficer.Visible = False
        '
        'ColRelease
        '
        Me.ColRelease.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRelease.HeaderText = " "
        Me.ColRelease.Name = "ColRelease"
        Me.ColRelease.Text = "Release"
        Me.ColRelease.UseColumnTextForButtonValue = True
        '
        'FrmRecordHandle
        '
        Me.ClientSize = New System.Drawing.Size(740, 460)
        Me.Name = "FrmRecordHandle"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRecord As System.Windows.Forms.DataGridView
    Friend WithEvents ColRecordID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSince As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOfficer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRelease As System.Windows.Forms.DataGridViewButtonColumn
End Class
