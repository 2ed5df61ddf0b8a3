<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSubScripInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSubScripInfo))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.dgvInfo = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVdname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMemno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubcnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInvno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLocationname = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.BtnAdd)
        Me.Panel3.Name = "Panel3"
        '
        'BtnAdd
        '
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'dgvInfo
        '
        resources.ApplyResources(Me.dgvInfo, "dgvInfo")
        Me.dgvInfo.AllowUserToAddRows = False
        Me.dgvInfo.AllowUserToDeleteRows = False
        Me.dgvInfo.AllowUserToResizeColumns = False
        Me.dgvInfo.AllowUserToResizeRows = False
        Me.dgvInfo.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColVdname, Me.ColMemno, Me.ColSubcnt, Me.ColInvno, Me.ColStdate, Me.ColEddate})
        Me.dgvInfo.MultiSelect = False
        Me.dgvInfo.Name = "dgvInfo"
        Me.dgvInfo.ReadOnly = True
        Me.dgvInfo.RowHeadersVisible = False
        Me.dgvInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColVdname
        '
        resources.ApplyResources(Me.ColVdname, "ColVdname")
        Me.ColVdname.Name = "ColVdname"
        Me.ColVdname.ReadOnly = True
        '
        'ColMemno
        '
        resources.ApplyResources(Me.ColMemno, "ColMemno")
        Me.ColMemno.Name = "ColMemno"
        Me.ColMemno.ReadOnly = True
        '
        'ColSubcnt
        '
        resources.ApplyResources(Me.ColSubcnt, "ColSubcnt")
        Me.ColSubcnt.Name = "ColSubcnt"
        Me.ColSubcnt.ReadOnly = True
        '
        'ColInvno
        '
        resources.ApplyResources(Me.ColInvno, "ColInvno")
        Me.ColInvno.Name = "ColInvno"
        Me.ColInvno.ReadOnly = True
        '
        'ColStdate
        '
        Me.ColStdate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColStdate, "ColStdate")
        Me.ColStdate.Name = "ColStdate"
        Me.ColStdate.ReadOnly = True
        '
        'ColEddate
        '
        Me.ColEddate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColEddate, "ColEddate")
        Me.ColEddate.Name = "ColEddate"
        Me.ColEddate.ReadOnly = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.lblLocationname)
        Me.Panel1.Name = "Panel1"
        '
        'lblLocationname
        '
        resources.ApplyResources(Me.lblLocationname, "lblLocationname")
        Me.lblLocationname.Name = "lblLocationname"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.dgvInfo)
        Me.Panel2.Name = "Panel2"
        '
        'FrmSubScripInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmSubScripInfo"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents dgvInfo As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLocationname As System.Windows.Forms.Label
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVdname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMemno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubcnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInvno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEddate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
