<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangeToDonate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChangeToDonate))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.CmbChkstatus = New System.Windows.Forms.ComboBox()
        Me.Lblselectstatus = New System.Windows.Forms.Label()
        Me.DgvPreStatus = New System.Windows.Forms.DataGridView()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreSts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DgvPreStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.CmbChkstatus)
        Me.pnlBackground.Controls.Add(Me.Lblselectstatus)
        Me.pnlBackground.Controls.Add(Me.DgvPreStatus)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LblAmount)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'LblAmount
        '
        resources.ApplyResources(Me.LblAmount, "LblAmount")
        Me.LblAmount.Name = "LblAmount"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnAdd)
        Me.Panel3.Controls.Add(Me.BtnCancel)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'BtnAdd
        '
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'CmbChkstatus
        '
        resources.ApplyResources(Me.CmbChkstatus, "CmbChkstatus")
        Me.CmbChkstatus.FormattingEnabled = True
        Me.CmbChkstatus.Name = "CmbChkstatus"
        '
        'Lblselectstatus
        '
        resources.ApplyResources(Me.Lblselectstatus, "Lblselectstatus")
        Me.Lblselectstatus.Name = "Lblselectstatus"
        '
        'DgvPreStatus
        '
        Me.DgvPreStatus.AllowUserToAddRows = False
        Me.DgvPreStatus.AllowUserToDeleteRows = False
        Me.DgvPreStatus.AllowUserToResizeColumns = False
        Me.DgvPreStatus.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvPreStatus.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvPreStatus.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPreStatus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvPreStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPreStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColData, Me.ColPreSts})
        resources.ApplyResources(Me.DgvPreStatus, "DgvPreStatus")
        Me.DgvPreStatus.MultiSelect = False
        Me.DgvPreStatus.Name = "DgvPreStatus"
        Me.DgvPreStatus.ReadOnly = True
        Me.DgvPreStatus.RowHeadersVisible = False
        Me.DgvPreStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        Me.ColData.ReadOnly = True
        '
        'ColPreSts
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColPreSts.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColPreSts, "ColPreSts")
        Me.ColPreSts.Name = "ColPreSts"
        Me.ColPreSts.ReadOnly = True
        '
        'FrmChangeToDonate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmChangeToDonate"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DgvPreStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CmbChkstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Lblselectstatus As System.Windows.Forms.Label
    Friend WithEvents DgvPreStatus As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreSts As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
