<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgBudgetDetailForCut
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgBudgetDetailForCut))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvBudget = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunitname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colamount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbefore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbalancetemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.docname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldocno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbDetail)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'grbDetail
        '
        Me.grbDetail.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvBudget)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvBudget
        '
        Me.dgvBudget.AllowUserToAddRows = False
        Me.dgvBudget.AllowUserToDeleteRows = False
        Me.dgvBudget.AllowUserToOrderColumns = True
        Me.dgvBudget.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvBudget.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvBudget.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvBudget, "dgvBudget")
        Me.dgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.Colunitname, Me.Colamount, Me.Colbefore, Me.Colbalance, Me.Colbbalance, Me.Colbalancetemp, Me.docname, Me.Coldocno})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBudget.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBudget.MultiSelect = False
        Me.dgvBudget.Name = "dgvBudget"
        Me.dgvBudget.ReadOnly = True
        Me.dgvBudget.RowHeadersVisible = False
        Me.dgvBudget.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBudget.StandardTab = True
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNo.FillWeight = 5.0!
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'Colunitname
        '
        Me.Colunitname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Colunitname, "Colunitname")
        Me.Colunitname.Name = "Colunitname"
        Me.Colunitname.ReadOnly = True
        '
        'Colamount
        '
        Me.Colamount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colamount.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Colamount, "Colamount")
        Me.Colamount.Name = "Colamount"
        Me.Colamount.ReadOnly = True
        '
        'Colbefore
        '
        Me.Colbefore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbefore.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Colbefore, "Colbefore")
        Me.Colbefore.Name = "Colbefore"
        Me.Colbefore.ReadOnly = True
        '
        'Colbalance
        '
        Me.Colbalance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbalance.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Colbalance, "Colbalance")
        Me.Colbalance.Name = "Colbalance"
        Me.Colbalance.ReadOnly = True
        '
        'Colbbalance
        '
        Me.Colbbalance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbbalance.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Colbbalance, "Colbbalance")
        Me.Colbbalance.Name = "Colbbalance"
        Me.Colbbalance.ReadOnly = True
        '
        'Colbalancetemp
        '
        Me.Colbalancetemp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colbalancetemp.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Colbalancetemp, "Colbalancetemp")
        Me.Colbalancetemp.Name = "Colbalancetemp"
        Me.Colbalancetemp.ReadOnly = True
        '
        'docname
        '
        resources.ApplyResources(Me.docname, "docname")
        Me.docname.Name = "docname"
        Me.docname.ReadOnly = True
        '
        'Coldocno
        '
        resources.ApplyResources(Me.Coldocno, "Coldocno")
        Me.Coldocno.Name = "Coldocno"
        Me.Coldocno.ReadOnly = True
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnPrint)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'DlgBudgetDetailForCut
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "DlgBudgetDetailForCut"
        Me.pnlBackground.ResumeLayout(False)
        Me.grbDetail.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Private WithEvents dgvBudget As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colamount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbefore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbalancetemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents docname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldocno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
